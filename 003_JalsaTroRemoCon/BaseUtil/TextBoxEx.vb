Option Explicit On
Option Strict On

Imports System.Windows.Forms

''' <summary>入力モードを持つテキストボックス</summary>
Public Class TextBoxEx
    Inherits TextBox

    ''' <summary>入力モード</summary>
    Public Enum TextModeEnum
        Normal
        PositiveIntegral
    End Enum

    Public Property TextMode As TextModeEnum
    Public Property PrintZero As Boolean
    Public Property TextFormat As String

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' 正の整数モードでは数字と編集キー以外を受け付けない
        If TextMode = TextModeEnum.PositiveIntegral AndAlso Not (Char.IsControl(e.KeyChar) OrElse (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c)) Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub
End Class
