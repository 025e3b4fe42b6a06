''' <summary>
''' Holds one client's name, lock, screen-saver and activity flags and last ping time, and displays
''' as its name.
''' </summary>
Public Class ClientInformation
	Public Name As String
	Public IsScreenSavRun As Boolean
	Public LastPing As Date
	Public IsLocked As Boolean
	Public IsActive As Boolean
	Public IpAddress As String
	Sub New(ByVal sName As String, ByVal dLastPing As Date, ByVal bIsLocked As Boolean, ByVal bIsScreenSavRun As Boolean, ByVal bIsActive As Boolean)
		Name = sName
		LastPing = dLastPing
		IsLocked = bIsLocked
		IsScreenSavRun = bIsScreenSavRun
		IsActive = bIsActive
	End Sub
	''' <summary>
	''' Sets only the name, so LastPing keeps Date's default, every flag stays False and IpAddress
	''' stays Nothing.
	''' </summary>
	Sub New(ByVal sName As String)
		Name = sName
	End Sub
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
