Imports System.Net
Imports JalsaTro.BaseUtil

Public Class ConfigTests
    ''' <summary>Runs the settings editor as /s does; onShown fills it in and clicks OK or Cancel.</summary>
    Private Shared Function runEditor(ByVal onShown As Action(Of frmServerConfig)) As frmServerConfig
        Dim editor As New frmServerConfig
        AddHandler editor.Shown, Sub() onShown(editor)
        editor.ShowEditor()
        Return editor
    End Function

    <Fact>
    Public Sub SettingsEditorShowsDefaultsSavesOnOkAndNotOnCancel()
        IO.File.Delete(ServerConfig.ConfigFileFullPath)
        Dim shownPort As String = Nothing
        Dim editor As frmServerConfig = runEditor(Sub(f)
                                                      shownPort = f.txtServerPort.Text
                                                      f.txtServerPort.Text = "9830"
                                                      f.txtVncPort.Text = "5600"
                                                      f.chkLogEnable.Checked = True
                                                      f.cboLogLevel.SelectedItem = LogWrite.LOG_TYPE_ENUM.DEBUG
                                                      f.Button1.PerformClick()
                                                  End Sub)
        Assert.Equal("9820", shownPort)
        Assert.Equal([Enum].GetValues(GetType(LogWrite.LOG_TYPE_ENUM)).Cast(Of Object), editor.cboLogLevel.Items.Cast(Of Object))

        Dim config As ServerConfig = ServerConfig.ReadConfig()
        Assert.Equal(9830, config.ServerPort)
        Assert.Equal(5600, config.VncViewerConfig.VncViewerPort)
        Assert.True(config.LogEnable)
        Assert.Equal(LogWrite.LOG_TYPE_ENUM.DEBUG, config.LogLevel)

        Dim shownLevel As Object = Nothing
        runEditor(Sub(f)
                      shownLevel = f.cboLogLevel.SelectedItem
                      f.txtServerPort.Text = "1111"
                      f.Button2.PerformClick()
                  End Sub)
        Assert.Equal(LogWrite.LOG_TYPE_ENUM.DEBUG, shownLevel)
        Assert.Equal(9830, ServerConfig.ReadConfig().ServerPort)
        IO.File.Delete(ServerConfig.ConfigFileFullPath)
    End Sub

    <Fact>
    Public Sub GuiConfigLoadWritesDefaultsThenReadsSavedValues()
        IO.File.Delete(GuiConfig.ConfigFileFullpath)
        Assert.Equal("こんにちは", GuiConfig.LoadConfig().Message)
        Assert.True(IO.File.Exists(GuiConfig.ConfigFileFullpath))

        Dim conf As New GuiConfig With {.Message = "x", .KillProcList = {"notepad"}}
        conf.SaveConfig()
        Dim loaded As GuiConfig = GuiConfig.LoadConfig()
        Assert.Equal("x", loaded.Message)
        Assert.Equal({"notepad"}, loaded.KillProcList)
        IO.File.Delete(GuiConfig.ConfigFileFullpath)
    End Sub

    <Fact>
    Public Sub DebugFileFullPathCarriesTheDate()
        Dim config As New ServerConfig
        config.SetDebugLogDate(#12/15/2026#)
        Dim dir As String = IO.Path.GetDirectoryName(ServerConfig.ConfigFileFullPath)
        Assert.Equal(IO.Path.Combine(dir, "LOG", "ServerLog_20261215.txt"), config.DebugFileFullPath)
    End Sub

    Private Class KeyedTextBox
        Inherits TextBoxEx

        Public Function Press(ByVal key As Char) As Boolean
            Dim e As New KeyPressEventArgs(key)
            OnKeyPress(e)
            Return e.Handled
        End Function
    End Class

    <Fact>
    Public Sub NumberFieldRefusesLetters()
        Dim box As New KeyedTextBox With {.TextMode = TextBoxEx.TextModeEnum.PositiveIntegral}
        Assert.True(box.Press("a"c))
        Assert.False(box.Press("7"c))
        Assert.False(box.Press(ControlChars.Back))
    End Sub

    <Fact>
    Public Sub UpdateCheckTellsNewerFromSameAndReportsNetworkFailure()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:9821/")
        listener.Start()
        Dim published As String = Nothing
        Dim serve As Action = Sub()
                                  Dim ctx As HttpListenerContext = listener.GetContext()
                                  Dim body As Byte() = Text.Encoding.UTF8.GetBytes(published)
                                  ctx.Response.OutputStream.Write(body, 0, body.Length)
                                  ctx.Response.Close()
                              End Sub
        Dim running As System.Version = System.Version.Parse(Application.ProductVersion.Split("+"c)(0))
        Dim checker As New JalsaTro.BaseUtil.Version.HttpChecker("http://127.0.0.1:9821/version")

        published = (running.Major + 1) & ".0.0"
        Threading.Tasks.Task.Run(serve)
        checker.Refresh()
        Assert.True(checker.HasUpdate)
        Assert.Equal(published, checker.RemoteVersion.Version)

        published = running.ToString()
        Threading.Tasks.Task.Run(serve)
        checker.Refresh()
        Assert.False(checker.HasUpdate)

        listener.Stop()
        Assert.Throws(Of WebException)(Sub() checker.Refresh())
    End Sub
End Class
