' Carries the server's settings with built-in defaults and stores them as an XML file beside the
' executable through XmlText. ReadConfig loads that file or falls back to defaults, then stamps
' the current time into debugLogDate. DebugFileFullPath hands that time to the rotation helper to
' choose the log file name. Every path here is built from the application directory.
Imports JalsaTro.BaseUtil

Public Class ServerConfig
	Public ServerPort As Integer = 9820
	Public ServerApiURI As String = "RemoCon"
	Public ScreenCaptureDir As String = "Screen"
	Public ClientListFile As String = "Clients.txt"
	Public ClientAutoAdd As Boolean = True
	Public CommandTimeoutSec As Integer = 30
    Public ClientTimeoutSec As Integer = 90
    Public VncViewerConfig As New VncViewerObj.VncViewerConfig()

    Public Const DebugLogFileName As String = "ServerLog_.txt"
	Private debugLogDate As Date
	Public LogLevel As LogWrite.LOG_TYPE_ENUM = LogWrite.LOG_TYPE_ENUM.NOLOG
	Public LogEnable As Boolean = False
	Public Const ConfigFileName As String = "ServerConfig.xml"

	Public ReadOnly Property ScreenCaptureFullPath() As String
		Get
			' The path is relative to the executable's folder; with the default "Screen" it gives
			' the app folder plus "Screen" and a trailing separator.
			Dim dir As String = File.GetDirectoryWithSeparator(My.Application.Info.DirectoryPath)
			dir += ScreenCaptureDir
			Return File.GetDirectoryWithSeparator(dir)
		End Get
	End Property

	Public ReadOnly Property ClientListFileFullPath() As String
		Get
			Dim dir As String = File.GetDirectoryWithSeparator(My.Application.Info.DirectoryPath)
			' This is a file path, so no trailing separator is added, unlike
			' ScreenCaptureFullPath.
			dir += ClientListFile
			Return dir
		End Get
	End Property

    Public Sub SetDebugLogDate(ByVal dat As Date)
        debugLogDate = dat
    End Sub

    Public ReadOnly Property DebugFileFullPath() As String
        Get
            Dim temp As New System.Text.StringBuilder()
            temp.Append(File.GetDirectoryWithSeparator(My.Application.Info.DirectoryPath))
            temp.Append("LOG")
            temp.Append(System.IO.Path.DirectorySeparatorChar)
            temp.Append(DebugLogFileName)
            Return File.GetRotateFileNameWithDate(temp.ToString(), debugLogDate)
        End Get
    End Property

	Public Shared ReadOnly Property ConfigFileFullPath() As String
		Get
			Dim temp As New System.Text.StringBuilder()
			temp.Append(File.GetDirectoryWithSeparator(My.Application.Info.DirectoryPath))
			temp.Append(ConfigFileName)
			Return temp.ToString()
		End Get
	End Property

	Public Sub SaveConfig()
		XmlText.WriteXmlFile(Me, ConfigFileFullPath)
	End Sub

	Public Shared Function ReadConfig() As ServerConfig
		Dim config As ServerConfig
		Try
			config = CType(XmlText.ReadXmlFile(GetType(ServerConfig), ConfigFileFullPath), ServerConfig)
		Catch ex As Exception
			config = New ServerConfig()
		End Try
		' The stamp is applied to loaded and default configs alike.
		config.SetDebugLogDate(Now())
		Return config
	End Function
End Class
