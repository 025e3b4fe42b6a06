<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlScreenPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbxScreen = New System.Windows.Forms.PictureBox
        Me.lblName = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblActive = New System.Windows.Forms.Label
        Me.lblScreenSav = New System.Windows.Forms.Label
        Me.lblIp = New System.Windows.Forms.Label
        CType(Me.pbxScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbxScreen
        '
        Me.pbxScreen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbxScreen.Location = New System.Drawing.Point(5, 4)
        Me.pbxScreen.Name = "pbxScreen"
        Me.pbxScreen.Size = New System.Drawing.Size(190, 110)
        Me.pbxScreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxScreen.TabIndex = 0
        Me.pbxScreen.TabStop = False
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.Location = New System.Drawing.Point(3, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(97, 14)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "XXXXXXXXXX"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblIp)
        Me.Panel1.Controls.Add(Me.lblActive)
        Me.Panel1.Controls.Add(Me.lblScreenSav)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 117)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 43)
        Me.Panel1.TabIndex = 3
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.Location = New System.Drawing.Point(15, 14)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 12)
        Me.lblActive.TabIndex = 4
        Me.lblActive.Text = "XXXXXX"
        '
        'lblScreenSav
        '
        Me.lblScreenSav.AutoSize = True
        Me.lblScreenSav.Location = New System.Drawing.Point(127, 24)
        Me.lblScreenSav.Name = "lblScreenSav"
        Me.lblScreenSav.Size = New System.Drawing.Size(68, 12)
        Me.lblScreenSav.TabIndex = 3
        Me.lblScreenSav.Text = "XXXXXXXXX"
        Me.lblScreenSav.Visible = False
        '
        'lblIp
        '
        Me.lblIp.AutoSize = True
        Me.lblIp.Location = New System.Drawing.Point(15, 26)
        Me.lblIp.Name = "lblIp"
        Me.lblIp.Size = New System.Drawing.Size(83, 12)
        Me.lblIp.TabIndex = 5
        Me.lblIp.Text = "xxx.xxx.xxx.xxx"
        '
        'ctlScreenPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FloralWhite
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbxScreen)
        Me.Name = "ctlScreenPanel"
        Me.Size = New System.Drawing.Size(200, 160)
        CType(Me.pbxScreen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pbxScreen As System.Windows.Forms.PictureBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblScreenSav As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents lblIp As System.Windows.Forms.Label

End Class
