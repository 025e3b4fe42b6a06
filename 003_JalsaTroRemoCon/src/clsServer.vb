Option Explicit On
Option Strict On

Imports System.IO
Imports System.Net

''' <summary>
''' サーバ本体。生成した時点から ServerConfig.ServerPort の ServerApiURI で、クライアントからの
''' 報告 (POST /RemoCon/?name=PC01&amp;lock=0&amp;scr=1、本文は画面の JPEG か空) を受け付ける。
''' </summary>
Public Class clsServer
    ''' <summary>サーバ設定</summary>
    Public Config As ServerConfig = ServerConfig.ReadConfig()
    ''' <summary>クライアント名をキーにしたクライアント情報。受信スレッドと画面のスレッドで共有するので SyncLock して使う</summary>
    Public P_dicClient As New Dictionary(Of String, ClientInformation)
    ''' <summary>ライセンス登録者</summary>
    Public LicenseUser As String

    Private m_listener As New HttpListener

    Public Sub New()
        ' クライアント一覧ファイル (1 行に 1 台) のクライアントから始める
        If My.Computer.FileSystem.FileExists(Config.ClientListFileFullPath) Then
            For Each strName As String In IO.File.ReadAllLines(Config.ClientListFileFullPath)
                strName = strName.Trim()
                If strName <> "" Then P_dicClient(strName) = New ClientInformation(strName)
            Next
        End If

        m_listener.Prefixes.Add("http://+:" & Config.ServerPort & "/" & Config.ServerApiURI & "/")
        m_listener.Start()
        writeLog(LogWrite.LOG_TYPE_ENUM.INFO, "開始 ポート " & Config.ServerPort & " URI " & Config.ServerApiURI)
        m_listener.BeginGetContext(AddressOf receive, Nothing)
    End Sub

    ''' <summary>LogEnable のとき、LogLevel 以上のレベルの行だけをログファイルに書く</summary>
    Private Sub writeLog(ByVal level As LogWrite.LOG_TYPE_ENUM, ByVal text As String)
        If Config.LogEnable AndAlso level <= Config.LogLevel Then LogWrite.WriteLine(Config.DebugFileFullPath, level, text)
    End Sub

    Private Sub receive(ByVal ar As IAsyncResult)
        Dim ctx As HttpListenerContext = m_listener.EndGetContext(ar)
        m_listener.BeginGetContext(AddressOf receive, Nothing)
        Try
            ctx.Response.StatusCode = report(ctx.Request)
        Catch ex As Exception
            ' 不正な要求でもサーバは止めない
            writeLog(LogWrite.LOG_TYPE_ENUM.WARN, "受信エラー " & ctx.Request.RemoteEndPoint.ToString() & " " & ex.Message)
            ctx.Response.StatusCode = 400
        End Try
        ctx.Response.Close()
    End Sub

    ''' <summary>クライアントからの報告を記録し、HTTP のステータスコードを返す</summary>
    Private Function report(ByVal req As HttpListenerRequest) As Integer
        Dim strName As String = req.QueryString("name")
        If String.IsNullOrEmpty(strName) Then
            writeLog(LogWrite.LOG_TYPE_ENUM.WARN, "400 名前のない報告 " & req.RemoteEndPoint.Address.ToString())
            Return 400
        End If

        SyncLock P_dicClient
            ' 一覧にないクライアントは ClientAutoAdd のときだけ追加する
            If Not P_dicClient.ContainsKey(strName) AndAlso Not Config.ClientAutoAdd Then
                writeLog(LogWrite.LOG_TYPE_ENUM.WARN, "403 一覧にないクライアント " & strName & " " & req.RemoteEndPoint.Address.ToString())
                Return 403
            End If
            Dim client As New ClientInformation(strName, Now, req.QueryString("lock") = "1", req.QueryString("scr") = "1", True)
            client.IpAddress = req.RemoteEndPoint.Address.ToString()
            P_dicClient(strName) = client
            writeLog(LogWrite.LOG_TYPE_ENUM.DEBUG, "報告 " & strName & " " & client.IpAddress & " lock=" & client.IsLocked & " scr=" & client.IsScreenSavRun)
        End SyncLock

        ' 画面キャプチャーは frmScreens が読むファイルに保存する
        If req.HasEntityBody Then
            Directory.CreateDirectory(Config.ScreenCaptureFullPath)
            Using fs As New FileStream(Config.ScreenCaptureFullPath & strName & ".jpg", FileMode.Create, FileAccess.Write, FileShare.Read)
                req.InputStream.CopyTo(fs)
            End Using
        End If
        Return 200
    End Function

    ''' <summary>最後の報告から ClientTimeoutSec を過ぎたクライアントを非アクティブにする</summary>
    Public Sub CheckTimeout()
        SyncLock P_dicClient
            For Each client As ClientInformation In P_dicClient.Values
                If Now.Subtract(client.LastPing).TotalSeconds > Config.ClientTimeoutSec Then client.IsActive = False
            Next
        End SyncLock
    End Sub
End Class
