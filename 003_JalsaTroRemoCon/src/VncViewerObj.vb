' Launches an external VNC viewer in listen mode on the configured port, unless viewer use is
' turned off or the port is already taken.
Imports System.Net
Imports System.Net.Sockets
Imports JalsaTro.BaseUtil

Public Class VncViewerObj
    Public Class VncViewerConfig
        Public VncViewerProgram As String = "vnc\vncviewer.exe"
        Public VncViewerPort As Integer = 5500
        Public VncViewerUse As Boolean = True
    End Class

	Public Shared Sub RunViewer(ByVal config As VncViewerConfig)
		If IsNothing(config) Then
            config = New VncViewerConfig()
        End If
		If Not config.VncViewerUse Then Return

		' IsPortClosed is True when the port can be bound, so a viewer is started only when
		' nothing already listens there.
		If VncViewerObj.IsPortClosed(config.VncViewerPort) Then
            Dim dir As String = My.Application.Info.DirectoryPath
            dir = File.GetDirectoryWithSeparator(dir)
            dir += config.VncViewerProgram
            System.Diagnostics.Process.Start(dir, "/listen " & config.VncViewerPort)
		End If
	End Sub

	Public Shared Function IsPortClosed(ByVal _port As Integer) As Boolean
		Try
			Dim l As New TcpListener(IPAddress.Any, _port)
			l.Start()
			l.Stop()
			Return True
		Catch ex As Exception
			' Any exception, not just a port already in use, reports the port as unavailable.
			Return False
		End Try
	End Function

End Class
