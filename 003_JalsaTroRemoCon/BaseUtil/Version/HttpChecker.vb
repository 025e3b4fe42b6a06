Option Explicit On
Option Strict On

Namespace Version
    ''' <summary>URL で公開されているバージョン番号 (例 1.2.0) とこのプログラムのバージョンを比べる</summary>
    Public Class HttpChecker
        Private ReadOnly m_url As String

        ''' <summary>公開中のバージョン。Refresh の後に読む</summary>
        Public ReadOnly Property RemoteVersion As VersionInfo
        ''' <summary>公開中のバージョンが実行中のものより新しい</summary>
        Public ReadOnly Property HasUpdate As Boolean

        Public Sub New(ByVal url As String)
            m_url = url
        End Sub

        ''' <summary>公開中のバージョンを取得する。通信の失敗は System.Net.WebException になる</summary>
        Public Sub Refresh()
            Using wc As New Net.WebClient()
                _RemoteVersion = New VersionInfo(wc.DownloadString(m_url).Trim())
            End Using
            ' 実行中のバージョン。ビルドが付けることのある "+コミット" は比べない
            Dim strLocal As String = Windows.Forms.Application.ProductVersion.Split("+"c)(0)
            _HasUpdate = Global.System.Version.Parse(RemoteVersion.Version) > Global.System.Version.Parse(strLocal)
        End Sub
    End Class

    ''' <summary>バージョン情報</summary>
    Public Class VersionInfo
        Public ReadOnly Property Version As String

        Public Sub New(ByVal strVersion As String)
            Version = strVersion
        End Sub
    End Class
End Namespace
