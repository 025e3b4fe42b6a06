' Stand-in for System.Management, the framework's WMI client. WMI is a Windows service and
' Mono's System.Management is not implemented, so this answers only the Win32_Process queries
' that WmiInfo sends, for this machine, from /proc. Any other host fails as an unreachable one.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Public Class ConnectionOptions
    Public Property Username As String
    Public Property Password As String
End Class

Public Class ManagementScope
    Public ReadOnly Property Options As New ConnectionOptions
End Class

Public Class ManagementObjectSearcher
    Private ReadOnly m_scopePath As String
    Private ReadOnly m_query As String

    Public ReadOnly Property Scope As New ManagementScope

    Public Sub New(ByVal scope As String, ByVal queryString As String)
        m_scopePath = scope
        m_query = queryString
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        ' The scope path reads \\host\root\cimv2.
        Dim host As String = m_scopePath.TrimStart("\"c).Split("\"c)(0)
        If Not {".", "localhost", Environment.MachineName}.Contains(host, StringComparer.OrdinalIgnoreCase) Then
            Throw New COMException("The RPC server is unavailable: " & host, &H800706BA)
        End If
        Dim m As Match = Regex.Match(m_query, "^\s*SELECT \* FROM Win32_Process(?:\s+WHERE\s+ProcessId\s*=\s*(\d+))?\s*$", RegexOptions.IgnoreCase)
        If Not m.Success Then Throw New NotSupportedException("Unsupported query: " & m_query)

        Dim pids As IEnumerable(Of String) = Directory.GetDirectories("/proc").Select(Function(d) Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit))
        If m.Groups(1).Success Then pids = {m.Groups(1).Value}
        Dim found As New List(Of ManagementObject)
        For Each pid As String In pids
            Try
                found.Add(New ManagementObject(CInt(pid)))
            Catch ex As IOException
                ' No such process, or it ended during the scan.
            End Try
        Next
        Return New ManagementObjectCollection(found)
    End Function
End Class

Public Class ManagementObjectCollection
    Inherits ObjectModel.ReadOnlyCollection(Of ManagementObject)

    Friend Sub New(ByVal list As IList(Of ManagementObject))
        MyBase.New(list)
    End Sub
End Class

Public Class ManagementObject
    Private ReadOnly m_props As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly m_uid As String

    Private Declare Function readlink Lib "libc" (ByVal path As String, ByVal buf As Byte(), ByVal size As IntPtr) As IntPtr

    Friend Sub New(ByVal pid As Integer)
        Dim dir As String = "/proc/" & pid & "/"
        Dim stat As String = File.ReadAllText(dir & "stat")
        ' Fields after "pid (comm) ", counted from the state field, which is field 3.
        Dim fields As String() = stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)
        Dim status As String() = File.ReadAllLines(dir & "status")
        m_uid = statusField(status, "Uid").Split(ControlChars.Tab)(0)

        Dim cmdline As String() = File.ReadAllText(dir & "cmdline").Split(ControlChars.NullChar)
        Dim name As String = File.ReadAllText(dir & "comm").TrimEnd(ControlChars.Lf)
        ' A program run by Mono goes by its assembly's file name, as it would on Windows.
        Dim assembly As String = cmdline.Skip(1).FirstOrDefault(Function(a) a.EndsWith(".exe", StringComparison.OrdinalIgnoreCase))
        If name.StartsWith("mono") AndAlso assembly IsNot Nothing Then name = Path.GetFileName(assembly)
        m_props("Name") = name
        m_props("ProcessId") = pid
        m_props("Priority") = CInt(fields(15))
        m_props("CommandLine") = String.Join(" ", cmdline).TrimEnd()
        Dim buf(4095) As Byte
        Dim len As Integer = readlink(dir & "exe", buf, New IntPtr(buf.Length)).ToInt32()
        ' Unreadable (another user's process, a kernel thread): left empty, as WMI leaves it.
        m_props("ExecutablePath") = If(len > 0, Text.Encoding.UTF8.GetString(buf, 0, len), Nothing)
        Dim rss As String = statusField(status, "VmRSS")
        m_props("WorkingSetSize") = If(rss Is Nothing, Nothing, CObj(CULng(Val(rss)) * 1024UL))
        ' Linux keeps no minimum working set; the maximum is the resident-set limit, if any.
        m_props("MinimumWorkingSetSize") = Nothing
        Dim limit As String = File.ReadAllLines(dir & "limits").First(Function(l) l.StartsWith("Max resident set")).Substring(26).Trim().Split(" "c)(0)
        m_props("MaximumWorkingSetSize") = If(limit = "unlimited", Nothing, CObj(CULng(limit)))

        ' starttime (field 22) counts clock ticks since boot; Linux fixes them at 100 a second.
        Dim btime As Long = CLng(File.ReadAllLines("/proc/stat").First(Function(l) l.StartsWith("btime ")).Substring(6))
        Dim started As DateTimeOffset = DateTimeOffset.FromUnixTimeSeconds(btime).AddSeconds(CLng(fields(19)) / 100).ToLocalTime()
        Dim offset As Integer = CInt(started.Offset.TotalMinutes)
        m_props("CreationDate") = started.ToString("yyyyMMddHHmmss.ffffff") & If(offset < 0, "-", "+") & Math.Abs(offset).ToString("000")
    End Sub

    Private Shared Function statusField(ByVal lines As String(), ByVal key As String) As String
        Dim line As String = lines.FirstOrDefault(Function(l) l.StartsWith(key & ":"))
        Return If(line Is Nothing, Nothing, line.Substring(key.Length + 1).Trim())
    End Function

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return m_props(propertyName)
        End Get
    End Property

    ''' <summary>GetOwner: args(0) gets the owner's user name, args(1) (when given) the host.</summary>
    Public Function InvokeMethod(ByVal methodName As String, ByVal args As Object()) As Object
        If methodName <> "GetOwner" Then Throw New NotSupportedException(methodName)
        Dim entry As String() = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).FirstOrDefault(Function(f) f.Length > 2 AndAlso f(2) = m_uid)
        args(0) = If(entry Is Nothing, m_uid, entry(0))
        If args.Length > 1 Then args(1) = Environment.MachineName
        Return 0UI
    End Function
End Class
