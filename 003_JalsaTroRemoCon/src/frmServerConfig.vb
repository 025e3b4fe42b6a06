Option Strict On
Public Class frmServerConfig

    Public Sub ShowEditor()
        createLogLevelList()
        Dim config As ServerConfig = ServerConfig.ReadConfig()
        Me.txtServerPort.Text = config.ServerPort.ToString
        Me.txtCommandTimeoutSec.Text = config.CommandTimeoutSec.ToString
        Me.txtClientTimeoutSec.Text = config.ClientTimeoutSec.ToString
        Me.txtVncPort.Text = config.VncViewerConfig.VncViewerPort.ToString

        Me.chkLogEnable.Checked = config.LogEnable
        ' Items are boxed enum values, not names, so the saved LogLevel matches by value;
        ' createLogLevelList must fill the list first.
        Me.cboLogLevel.SelectedItem = config.LogLevel

        If Me.ShowDialog() = DialogResult.OK Then
            ' CInt throws on empty or out-of-range text, and SaveConfig is then never reached.
            config.ServerPort = CInt(Me.txtServerPort.Text)
            config.CommandTimeoutSec = CInt(Me.txtCommandTimeoutSec.Text)
            config.ClientTimeoutSec = CInt(Me.txtClientTimeoutSec.Text)
            config.VncViewerConfig.VncViewerPort = CInt(Me.txtVncPort.Text)

            config.LogEnable = Me.chkLogEnable.Checked
            ' With nothing selected, the cast yields the enum's zero value.
            config.LogLevel = CType(Me.cboLogLevel.SelectedItem, LogWrite.LOG_TYPE_ENUM)
            config.SaveConfig()
        End If
    End Sub

    Private Sub createLogLevelList()
        Dim strs As String() = [Enum].GetNames(GetType(LogWrite.LOG_TYPE_ENUM))
        For Each str As String In strs
            Dim val As LogWrite.LOG_TYPE_ENUM = CType([Enum].Parse(GetType(LogWrite.LOG_TYPE_ENUM), str), LogWrite.LOG_TYPE_ENUM)
            Me.cboLogLevel.Items.Add(val)
        Next
    End Sub

End Class
