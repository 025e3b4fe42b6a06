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
End Class
