Option Explicit On
Option Strict On

Imports System.IO

''' <summary>
''' Grid of client tiles keyed by client name. Tiles are added once and updated in place on each
''' refresh.
''' </summary>
Public Class frmScreens
    ''' <summary>アイコンのサイズ</summary>
    Public IconSize As New Size(200, 160)

    Private m_dicScreen As New Dictionary(Of String, ctlScreenPanel)

    Private Delegate Sub addPictureDelegate(ByVal strName As String)

    ''' <summary>
    ''' クライアント画面を更新する
    ''' </summary>
    Public Sub RefreshScreen(ByVal strName As String)
        Dim bolIsNew As Boolean

        'ディクショナリーに含まれていない場合は新規
        SyncLock m_dicScreen
            If Not m_dicScreen.ContainsKey(strName) Then
                m_dicScreen.Add(strName, New ctlScreenPanel)
                bolIsNew = True
            End If
        End SyncLock

        Dim imgscr As Image
        Dim strCap As String = basStartup.G_oServer.Config.ScreenCaptureFullPath & strName & ".jpg"

        ' Any read or decode failure, such as a missing or partly written capture, leaves a 50x50
        ' black placeholder.
        Try
            '画像ロック完全対処版
            Using fs As New FileStream(strCap, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using imgSrc As Image = Drawing.Image.FromStream(fs)
                    imgscr = CType(imgSrc.Clone, Image)
                End Using
            End Using
        Catch ex As Exception

            imgscr = New Bitmap(50, 50)
            Using g As Graphics = Graphics.FromImage(imgscr)
                g.FillRectangle(Brushes.Black, 0, 0, 50, 50)
            End Using
        End Try

        Dim imgOld As Image = m_dicScreen(strName).ScreenImage
        m_dicScreen(strName).ClientName = strName
        m_dicScreen(strName).ScreenImage = imgscr
        ' The previous capture is released once the new one is shown; the view holds its own copy.
        If imgOld IsNot Nothing Then imgOld.Dispose()

        ' G_oServer.P_dicClient must already hold strName, or this throws KeyNotFoundException.
        m_dicScreen(strName).IsActive = G_oServer.P_dicClient(strName).IsActive
        m_dicScreen(strName).IsScreenSaverRunning = G_oServer.P_dicClient(strName).IsScreenSavRun
        m_dicScreen(strName).IpAddress = G_oServer.P_dicClient(strName).IpAddress

        ' Only new tiles are added to Panel1. Adding runs on the UI thread, followed by a
        ' relayout.
        If bolIsNew Then
            If (Me.InvokeRequired) Then
                Dim d As New addPictureDelegate(AddressOf addPicture)
                Me.Invoke(d, New Object() {strName})
            Else
                Me.addPicture(strName)
            End If
        End If

    End Sub

    Private Sub addPicture(ByVal strName As String)
        Panel1.Controls.Add(m_dicScreen(strName))
        m_dicScreen(strName).Size = Me.IconSize
        m_dicScreen(strName).Visible = True

        Call IconRedraw()

    End Sub

    ''' <summary>
    ''' Only a user close is cancelled and turned into Hide, so the form and its tiles survive.
    ''' Other close reasons proceed.
    ''' </summary>
    Private Sub frmScreens_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '閉じる命令だったら
        If e.CloseReason = CloseReason.UserClosing Then
            'キャンセル
            e.Cancel = True
            Me.Hide()
        End If

    End Sub


    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Call IconRedraw()
    End Sub

    Public Sub IconRedraw()
        Dim pntWork As New Point

        SyncLock m_dicScreen
            For Each strName As String In m_dicScreen.Keys
                ' Location is assigned only when it differs, so unchanged tiles are not moved.
                If m_dicScreen(strName).Location <> pntWork Then m_dicScreen(strName).Location = pntWork

                ' There is a 3px gap and wrapping uses the form width. With width 200 and form 673, x
                ' goes 0, 203, 406, then 609 > 473, so the row wraps after three tiles.
                pntWork.X += IconSize.Width + 3
                If pntWork.X > Me.Width - IconSize.Width Then
                    pntWork.X = 0
                    pntWork.Y += IconSize.Height + 3
                End If
            Next
        End SyncLock
    End Sub
End Class
