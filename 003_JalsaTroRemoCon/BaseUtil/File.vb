Option Explicit On
Option Strict On

''' <summary>ファイル名・パスの操作</summary>
Public Class File
    ''' <summary>末尾にディレクトリの区切り文字を一つだけ付けたパスを返す</summary>
    Public Shared Function GetDirectoryWithSeparator(ByVal path As String) As String
        Return path.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>拡張子の前に日付 (yyyyMMdd) を入れたファイル名を返す。LOG/ServerLog_.txt → LOG/ServerLog_20261215.txt</summary>
    Public Shared Function GetRotateFileNameWithDate(ByVal path As String, ByVal dat As Date) As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(path), IO.Path.GetFileNameWithoutExtension(path) & dat.ToString("yyyyMMdd") & IO.Path.GetExtension(path))
    End Function
End Class
