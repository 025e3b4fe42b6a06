Option Explicit On
Option Strict On

''' <summary>ログ出力</summary>
Public Class LogWrite
    ''' <summary>ログの出力レベル</summary>
    Public Enum LOG_TYPE_ENUM
        NOLOG
        FATAL
        WARN
        INFO
        DEBUG
    End Enum

    ''' <summary>ログファイルに「時刻 レベル 内容」の 1 行を追記する。フォルダがなければ作る</summary>
    Public Shared Sub WriteLine(ByVal path As String, ByVal level As LOG_TYPE_ENUM, ByVal text As String)
        ' 受信スレッドが同時に書くので、一度に一つずつ書く
        SyncLock GetType(LogWrite)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            IO.File.AppendAllText(path, Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & level.ToString() & vbTab & text & Environment.NewLine)
        End SyncLock
    End Sub
End Class
