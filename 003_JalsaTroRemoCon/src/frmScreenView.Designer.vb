<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenView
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pbxScreenView = New System.Windows.Forms.PictureBox
        CType(Me.pbxScreenView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbxScreenView
        '
        Me.pbxScreenView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxScreenView.Location = New System.Drawing.Point(0, 0)
        Me.pbxScreenView.Name = "pbxScreenView"
        Me.pbxScreenView.Size = New System.Drawing.Size(653, 465)
        Me.pbxScreenView.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxScreenView.TabIndex = 0
        Me.pbxScreenView.TabStop = False
        '
        'frmScreenView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(653, 465)
        Me.Controls.Add(Me.pbxScreenView)
        Me.Name = "frmScreenView"
        Me.Text = "画面"
        CType(Me.pbxScreenView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbxScreenView As System.Windows.Forms.PictureBox

End Class
