' Queries WMI for process information on a local or remote host and converts each result into a
' plain structure. The shared searcher helper builds the scope path and optional credentials. The
' nested process class passes every returned object through one converter, which copies
' properties, parses the creation time and calls GetOwner. Shorter overloads chain to the full
' form, where empty strings mean the local host and no explicit login.
Imports System.Management
Public Class WMI
    Private Const PC_WMI_SCOPE_PATH As String = "\root\cimv2" '預設的WMI Scope
    Private Shared Function getManagementCollection(ByVal strQuery As String, ByVal strHost As String, _
                                                    ByVal strLoginUser As String, ByVal strLoginPWD As String, _
                                                    ByVal strScopePath As String) As ManagementObjectCollection
        '本函數為將WMI查詢結果快速取出
        '所有相關LOGIN訊息皆為可選的，並且如果主機為本地的話其資訊也是可以不輸入/選填的
        If (strHost = "") Then : strHost = "." : End If '不指定主機者，查本地主機
        '不指定WMI Scope
        If (strScopePath = "") Then : strScopePath = PC_WMI_SCOPE_PATH : End If
        ' The path is built by plain concatenation, so a custom scope must start with a backslash;
        ' with the defaults it becomes "\\.\root\cimv2".
        Dim objSearcher As New ManagementObjectSearcher("\\" & strHost & strScopePath, strQuery)
        ' Credentials are set only when both user and password are non-empty; otherwise the
        ' connection runs under the caller's own identity.
        If (Not (strLoginUser = "") And Not (strLoginPWD = "")) Then : objSearcher.Scope.Options.Username = strLoginUser : objSearcher.Scope.Options.Password = strLoginPWD : End If
        Return objSearcher.Get()
    End Function
    Public Class ProcessInfo
        Private Const MC_BASE_SQL As String = "SELECT * FROM Win32_Process" '程序表查詢
        Structure PROCESS_STRUCTURE
            Dim Name As String
            Dim ProcessID As Integer
            Dim Priority As Integer
            Dim CommandLine As String
            Dim WorkingSetSizeMax As Long
            Dim WorkingSetSizeMin As Long
            Dim WorkingSetSizeNow As Long
            Dim ExecutablePath As String
            Dim CreationDate As DateTime
            Dim Owner As String
        End Structure
        Private Shared Function createProcessStructure(ByVal objManage As ManagementObject) As PROCESS_STRUCTURE
            ' If any conversion or the GetOwner call fails, that assignment is skipped and the
            ' field keeps its default, so a partly filled structure is still returned.
            On Error Resume Next
            Dim tmp_ps As New PROCESS_STRUCTURE
            tmp_ps.Name = objManage("Name")
            tmp_ps.ProcessID = objManage("ProcessID")
            tmp_ps.Priority = objManage("Priority")
            tmp_ps.CommandLine = objManage("CommandLine")
            tmp_ps.ExecutablePath = objManage("ExecutablePath")
            tmp_ps.WorkingSetSizeMax = objManage("MaximumWorkingSetSize")
            tmp_ps.WorkingSetSizeMin = objManage("MinimumWorkingSetSize")
            tmp_ps.WorkingSetSizeNow = objManage("WorkingSetSize")
            ' Characters 1-14 of the WMI timestamp hold year, month, day, hour, minute and second;
            ' they are reformatted as "yyyy/MM/dd HH:mm:ss" for CDate, dropping fractional seconds
            ' and the UTC offset.
            tmp_ps.CreationDate = CDate(Mid(objManage("CreationDate"), 1, 4) & "/" & Mid(objManage("CreationDate"), 5, 2) & "/" & Mid(objManage("CreationDate"), 7, 2) & " " & Mid(objManage("CreationDate"), 9, 2) & ":" & Mid(objManage("CreationDate"), 11, 2) & ":" & Mid(objManage("CreationDate"), 13, 2))
            ' A one-element argument array receives only the first output of GetOwner, the user
            ' name, without the domain.
            Dim strRes(0) As Object
            objManage.InvokeMethod("GetOwner", strRes)
            tmp_ps.Owner = strRes(0)
            Return tmp_ps
        End Function
        Public Shared Function IsSameOwnerByPID(ByVal strHost As String, ByVal strLoginUser As String, _
                                                ByVal strLoginPWD As String, ByVal strTargetUser As String, _
                                                ByVal intPID As Integer) As Boolean
            Dim query As String = "SELECT * FROM Win32_Process where ProcessId=" & CStr(intPID) '指定程序查詢
            Dim objResult As ManagementObjectCollection = getManagementCollection(query, strHost, strLoginUser, strLoginPWD, "")
            ' Returns on the first match; if no process has this PID the loop never runs and the
            ' function ends with False.
            For Each instance As ManagementObject In objResult '只讀一筆
                Dim tmp_ps As PROCESS_STRUCTURE = createProcessStructure(instance)
                ' Only owner names are compared, case-insensitively, so a same-named user from
                ' another domain also matches.
                If (UCase(tmp_ps.Owner) = UCase(strTargetUser)) Then : Return True : Else : Return False : End If
            Next
        End Function
        Public Shared Function IsSameOwnerByPID(ByVal strTargetUser As String, ByVal intPID As Integer) As Boolean
            Return IsSameOwnerByPID("", "", "", strTargetUser, intPID)
        End Function
        Public Shared Function IsSameOwnerByPID(ByVal intPID As Integer) As Boolean
            My.User.InitializeWithWindowsUser()
            Dim str_TargetUser As String = My.User.Name
            Dim intLoc As Integer = InStr(str_TargetUser, "\")
            str_TargetUser = Mid(str_TargetUser, intLoc + 1)
            Return IsSameOwnerByPID(str_TargetUser, intPID)
        End Function
        Public Shared Function GetAllProcess(ByVal strHost As String, ByVal strLoginUser As String, ByVal strLoginPWD As String) As PROCESS_STRUCTURE()
            Dim list_procs As New List(Of PROCESS_STRUCTURE)
            ' GetOwner is invoked once per process, so the cost grows with the process count.
            Dim objResult As ManagementObjectCollection = getManagementCollection(MC_BASE_SQL, strHost, strLoginUser, strLoginPWD, "")
            Dim instance As ManagementObject
            Dim tmpPs As PROCESS_STRUCTURE
            For Each instance In objResult
                tmpPs = createProcessStructure(instance)
                list_procs.Add(tmpPs)
            Next
            Return list_procs.ToArray
        End Function
        Public Shared Function GetAllProcess() As PROCESS_STRUCTURE()
            Return GetAllProcess("", "", "")
        End Function
    End Class
End Class
