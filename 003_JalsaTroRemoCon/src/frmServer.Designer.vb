<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuScreens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvClients = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colIp = New System.Windows.Forms.ColumnHeader()
        Me.colActive = New System.Windows.Forms.ColumnHeader()
        Me.colLocked = New System.Windows.Forms.ColumnHeader()
        Me.colScreenSav = New System.Windows.Forms.ColumnHeader()
        Me.colLastPing = New System.Windows.Forms.ColumnHeader()
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuScreens, Me.mnuRemote, Me.mnuAbout, Me.mnuExit})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(624, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuScreens
        '
        Me.mnuScreens.Name = "mnuScreens"
        Me.mnuScreens.Text = "画面一覧"
        '
        'mnuRemote
        '
        Me.mnuRemote.Name = "mnuRemote"
        Me.mnuRemote.Text = "リモート操作"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "バージョン情報"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "終了"
        '
        'lvClients
        '
        Me.lvClients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colIp, Me.colActive, Me.colLocked, Me.colScreenSav, Me.colLastPing})
        Me.lvClients.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvClients.FullRowSelect = True
        Me.lvClients.Location = New System.Drawing.Point(0, 24)
        Me.lvClients.Name = "lvClients"
        Me.lvClients.Size = New System.Drawing.Size(624, 297)
        Me.lvClients.TabIndex = 1
        Me.lvClients.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "クライアント名"
        Me.colName.Width = 120
        '
        'colIp
        '
        Me.colIp.Text = "IP アドレス"
        Me.colIp.Width = 110
        '
        'colActive
        '
        Me.colActive.Text = "アクティブ"
        Me.colActive.Width = 70
        '
        'colLocked
        '
        Me.colLocked.Text = "ロック"
        Me.colLocked.Width = 60
        '
        'colScreenSav
        '
        Me.colScreenSav.Text = "スクリーンセーバー"
        Me.colScreenSav.Width = 100
        '
        'colLastPing
        '
        Me.colLastPing.Text = "最終報告"
        Me.colLastPing.Width = 140
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Enabled = True
        Me.tmrRefresh.Interval = 1000
        '
        'frmServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 321)
        Me.Controls.Add(Me.lvClients)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmServer"
        Me.Text = "さばめし"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuScreens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvClients As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIp As System.Windows.Forms.ColumnHeader
    Friend WithEvents colActive As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLocked As System.Windows.Forms.ColumnHeader
    Friend WithEvents colScreenSav As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLastPing As System.Windows.Forms.ColumnHeader
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
End Class
