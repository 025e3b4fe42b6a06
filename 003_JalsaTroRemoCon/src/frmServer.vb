Option Explicit On
Option Strict On

''' <summary>
''' メイン画面。クライアントを 1 行ずつ一覧表示し、タイマーで報告と画面一覧に追従する。
''' </summary>
Public Class frmServer
    ''' <summary>
    ''' カラムヘッダーのクリックでソートする。最終報告の列は日付として比べる。
    ''' 最初のクリックが昇順になるよう、列は -1 (未選択) から始める
    ''' </summary>
    Private m_comparer As New ListViewItemComparer(-1, SortOrder.Ascending, ListViewItemComparer.ComparerMode.String) With {
        .ColumnModes = {ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String,
                        ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.String,
                        ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.DateTime}}

    ''' <summary>
    ''' タイムアウトを反映し、クライアント毎に行と画面一覧のタイルを更新する
    ''' </summary>
    Public Sub RefreshClients()
        G_oServer.CheckTimeout()
        SyncLock G_oServer.P_dicClient
            For Each client As ClientInformation In G_oServer.P_dicClient.Values
                Dim row As String() = {client.Name, client.IpAddress, client.IsActive.ToString, client.IsLocked.ToString,
                                       client.IsScreenSavRun.ToString, client.LastPing.ToString("yyyy/MM/dd HH:mm:ss")}
                Dim item As ListViewItem = lvClients.Items(client.Name)
                If item Is Nothing Then
                    lvClients.Items.Add(New ListViewItem(row) With {.Name = client.Name})
                Else
                    For i As Integer = 0 To row.Length - 1
                        item.SubItems(i).Text = row(i)
                    Next
                End If
                G_frmScreens.RefreshScreen(client.Name)
            Next
        End SyncLock
    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        Call RefreshClients()
    End Sub

    Private Sub lvClients_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvClients.ColumnClick
        ' 同じカラムを続けてクリックすると昇順・降順が入れ替わる
        m_comparer.Column = e.Column
        lvClients.ListViewItemSorter = m_comparer
        lvClients.Sort()
    End Sub

    Private Sub mnuScreens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreens.Click
        G_frmScreens.Show()
        G_frmScreens.Activate()
    End Sub

    Private Sub mnuRemote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemote.Click
        VncViewerObj.RunViewer(G_oServer.Config.VncViewerConfig)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Using frm As New frmAbout
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub frmServer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' basStartup の Application.Run() は Application.Exit でしか終わらない
        Application.Exit()
    End Sub
End Class
