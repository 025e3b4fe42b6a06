Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>プロジェクトのリソース (アセンブリに埋め込んだファイル)</summary>
    Friend Module Resources

        ''' <summary>About 画面の画像 (空白の仮画像)</summary>
        Friend ReadOnly Property さばめし() As System.Drawing.Bitmap
            Get
                Return New System.Drawing.Bitmap(GetType(Resources).Assembly.GetManifestResourceStream("さばめし.png"))
            End Get
        End Property
    End Module
End Namespace
