Imports JalsaTro.BaseUtil
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Joins clsServer, frmScreens and frmServer as basStartup does, with Clients.txt naming PC01 and PC02.</summary>
Public Class ServerFixture
    Implements IDisposable

    Public Sub New()
        IO.File.Delete(ServerConfig.ConfigFileFullPath)
        IO.File.WriteAllLines(New ServerConfig().ClientListFileFullPath, {"PC01", "PC02"})
        G_oServer = New clsServer
        G_frmScreens = New frmScreens
        G_frmServer = New frmServer
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(G_oServer.Config.ClientListFileFullPath)
        Directory.Delete(G_oServer.Config.ScreenCaptureFullPath, True)
    End Sub
End Class

Public Class ServerTests
    Implements IClassFixture(Of ServerFixture)

    Private Shared Function post(ByVal query As String, Optional ByVal body As Byte() = Nothing) As Integer
        Using wc As New WebClient
            Try
                wc.UploadData("http://127.0.0.1:9820/RemoCon/?" & query, If(body, {}))
                Return 200
            Catch ex As WebException When ex.Response IsNot Nothing
                Return CType(ex.Response, HttpWebResponse).StatusCode
            End Try
        End Using
    End Function

    Private Shared Function tile(ByVal strName As String) As ctlScreenPanel
        Return G_frmScreens.Panel1.Controls.OfType(Of ctlScreenPanel).Single(Function(t) t.ClientName = strName)
    End Function

    Private Shared Function row(ByVal strName As String) As ListViewItem
        Return G_frmServer.lvClients.Items(strName)
    End Function

    <Fact>
    Public Sub ClientListFileStartsTheClientsInactive()
        G_frmServer.RefreshClients()
        Assert.False(G_oServer.P_dicClient("PC02").IsActive)
        Assert.Equal("False", row("PC02").SubItems(2).Text)
        Assert.Equal(Date.MinValue, Date.Parse(row("PC02").SubItems(5).Text))
    End Sub

    <Fact>
    Public Sub ReportUpdatesTheClientItsRowAndItsTile()
        Dim jpeg As New MemoryStream
        Call New Bitmap(64, 48).Save(jpeg, ImageFormat.Jpeg)
        Assert.Equal(200, post("name=PC01&lock=1&scr=0", jpeg.ToArray()))

        Dim client As ClientInformation = G_oServer.P_dicClient("PC01")
        Assert.True(client.IsActive And client.IsLocked And Not client.IsScreenSavRun)
        Assert.Equal("127.0.0.1", client.IpAddress)
        Assert.InRange(Now.Subtract(client.LastPing).TotalSeconds, 0, 5)
        Assert.Equal(jpeg.ToArray(), IO.File.ReadAllBytes(G_oServer.Config.ScreenCaptureFullPath & "PC01.jpg"))

        G_frmServer.RefreshClients()
        Assert.Equal({"PC01", "127.0.0.1", "True", "True", "False"}, row("PC01").SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(5).Select(Function(s) s.Text))
        Assert.Equal(New Size(64, 48), tile("PC01").ScreenImage.Size)
        ' The next refresh releases the capture it replaces.
        Dim imgOld As Image = tile("PC01").ScreenImage
        G_frmServer.RefreshClients()
        Assert.Throws(Of ArgumentException)(Function() imgOld.Size)
        Assert.Equal("アクティブ", tile("PC01").lblActive.Text)
        ' No capture: a black placeholder.
        Assert.Equal(Color.Black.ToArgb(), CType(tile("PC02").ScreenImage, Bitmap).GetPixel(25, 25).ToArgb())
        Assert.Equal("オフライン", tile("PC02").lblActive.Text)
    End Sub

    <Fact>
    Public Sub RefusesReportsWithoutNameOrFromUnlistedClients()
        Assert.Equal(400, post("lock=0&scr=0"))
        G_oServer.Config.ClientAutoAdd = False
        Assert.Equal(403, post("name=PC09&lock=0&scr=0"))
        Assert.False(G_oServer.P_dicClient.ContainsKey("PC09"))
        G_oServer.Config.ClientAutoAdd = True
        Assert.Equal(200, post("name=PC09&lock=0&scr=0"))
        Assert.True(G_oServer.P_dicClient("PC09").IsActive)
    End Sub

    <Fact>
    Public Sub LogHoldsOnlyTheChosenLevelsAndOnlyWhenEnabled()
        Dim strLog As String = G_oServer.Config.DebugFileFullPath
        G_oServer.Config.ClientAutoAdd = False
        G_oServer.Config.LogLevel = LogWrite.LOG_TYPE_ENUM.WARN
        Assert.Equal(403, post("name=PC08&lock=0&scr=0"))
        Assert.False(Directory.Exists(Path.GetDirectoryName(strLog)))

        G_oServer.Config.LogEnable = True
        Assert.Equal(403, post("name=PC08&lock=0&scr=0"))
        Assert.Equal(200, post("name=PC01&lock=0&scr=0"))
        G_oServer.Config.LogEnable = False
        G_oServer.Config.ClientAutoAdd = True
        Dim strLines As String() = IO.File.ReadAllLines(strLog)
        Directory.Delete(Path.GetDirectoryName(strLog), True)
        Assert.Equal("WARN", strLines.Single().Split(vbTab(0))(1))
        Assert.Contains("PC08", strLines.Single())
    End Sub

    <Fact>
    Public Sub ClientTurnsInactiveAfterClientTimeoutSec()
        Assert.Equal(200, post("name=PC03&lock=0&scr=0"))
        G_oServer.P_dicClient("PC03").LastPing = Now.AddSeconds(-G_oServer.Config.ClientTimeoutSec - 1)
        G_frmServer.RefreshClients()
        Assert.False(G_oServer.P_dicClient("PC03").IsActive)
        Assert.Equal("False", row("PC03").SubItems(2).Text)
        Assert.Equal("オフライン", tile("PC03").lblActive.Text)
    End Sub

    <Fact>
    Public Sub RunViewerStartsNoViewerWhileItsPortIsTaken()
        Dim taken As New Sockets.TcpListener(IPAddress.Any, 5500)
        taken.Start()
        ' A start would fail: no viewer lies beside the test runner.
        VncViewerObj.RunViewer(New VncViewerObj.VncViewerConfig())
        taken.Stop()
    End Sub
End Class
