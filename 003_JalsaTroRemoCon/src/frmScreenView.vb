Public Class frmScreenView

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The title becomes the client name. Show is modeless, and calling it again on an open form
    ''' just updates it.
    ''' </summary>
    Public Sub ShowView(ByVal strName As String, ByVal img As Image)
        Me.Text = strName
        pbxScreenView.Image = img
        Me.Show()

    End Sub
End Class
