<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServerConfig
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtServerPort = New JalsaTro.BaseUtil.TextBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCommandTimeoutSec = New JalsaTro.BaseUtil.TextBoxEx
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtClientTimeoutSec = New JalsaTro.BaseUtil.TextBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboLogLevel = New System.Windows.Forms.ComboBox
        Me.chkLogEnable = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtVncPort = New JalsaTro.BaseUtil.TextBoxEx
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "サーバのポート"
        '
        'txtServerPort
        '
        Me.txtServerPort.Location = New System.Drawing.Point(134, 12)
        Me.txtServerPort.Name = "txtServerPort"
        Me.txtServerPort.PrintZero = True
        Me.txtServerPort.Size = New System.Drawing.Size(54, 19)
        Me.txtServerPort.TabIndex = 1
        Me.txtServerPort.Text = "0"
        Me.txtServerPort.TextFormat = Nothing
        Me.txtServerPort.TextMode = JalsaTro.BaseUtil.TextBoxEx.TextModeEnum.PositiveIntegral
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "命令の有効期限"
        '
        'txtCommandTimeoutSec
        '
        Me.txtCommandTimeoutSec.Location = New System.Drawing.Point(134, 46)
        Me.txtCommandTimeoutSec.Name = "txtCommandTimeoutSec"
        Me.txtCommandTimeoutSec.PrintZero = True
        Me.txtCommandTimeoutSec.Size = New System.Drawing.Size(54, 19)
        Me.txtCommandTimeoutSec.TabIndex = 3
        Me.txtCommandTimeoutSec.Text = "0"
        Me.txtCommandTimeoutSec.TextFormat = Nothing
        Me.txtCommandTimeoutSec.TextMode = JalsaTro.BaseUtil.TextBoxEx.TextModeEnum.PositiveIntegral
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "クライアントタイムアウト"
        '
        'txtClientTimeoutSec
        '
        Me.txtClientTimeoutSec.Location = New System.Drawing.Point(134, 71)
        Me.txtClientTimeoutSec.Name = "txtClientTimeoutSec"
        Me.txtClientTimeoutSec.PrintZero = True
        Me.txtClientTimeoutSec.Size = New System.Drawing.Size(54, 19)
        Me.txtClientTimeoutSec.TabIndex = 6
        Me.txtClientTimeoutSec.Text = "0"
        Me.txtClientTimeoutSec.TextFormat = Nothing
        Me.txtClientTimeoutSec.TextMode = JalsaTro.BaseUtil.TextBoxEx.TextModeEnum.PositiveIntegral
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(194, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "秒"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(194, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "秒"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(221, 247)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(14, 247)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboLogLevel)
        Me.GroupBox1.Controls.Add(Me.chkLogEnable)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(282, 82)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "デバッグ用"
        '
        'cboLogLevel
        '
        Me.cboLogLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLogLevel.FormattingEnabled = True
        Me.cboLogLevel.Location = New System.Drawing.Point(96, 44)
        Me.cboLogLevel.Name = "cboLogLevel"
        Me.cboLogLevel.Size = New System.Drawing.Size(121, 20)
        Me.cboLogLevel.TabIndex = 11
        '
        'chkLogEnable
        '
        Me.chkLogEnable.AutoSize = True
        Me.chkLogEnable.Location = New System.Drawing.Point(6, 18)
        Me.chkLogEnable.Name = "chkLogEnable"
        Me.chkLogEnable.Size = New System.Drawing.Size(76, 16)
        Me.chkLogEnable.TabIndex = 10
        Me.chkLogEnable.Text = "ログの出力"
        Me.chkLogEnable.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "ログの出力レベル"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "リモート操作受信ポート"
        '
        'txtVncPort
        '
        Me.txtVncPort.Location = New System.Drawing.Point(134, 95)
        Me.txtVncPort.Name = "txtVncPort"
        Me.txtVncPort.PrintZero = True
        Me.txtVncPort.Size = New System.Drawing.Size(54, 19)
        Me.txtVncPort.TabIndex = 6
        Me.txtVncPort.Text = "0"
        Me.txtVncPort.TextFormat = Nothing
        Me.txtVncPort.TextMode = JalsaTro.BaseUtil.TextBoxEx.TextModeEnum.PositiveIntegral
        '
        'frmServerConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 283)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtVncPort)
        Me.Controls.Add(Me.txtClientTimeoutSec)
        Me.Controls.Add(Me.txtCommandTimeoutSec)
        Me.Controls.Add(Me.txtServerPort)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmServerConfig"
        Me.Text = "Server設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtServerPort As JalsaTro.BaseUtil.TextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCommandTimeoutSec As JalsaTro.BaseUtil.TextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtClientTimeoutSec As JalsaTro.BaseUtil.TextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLogLevel As System.Windows.Forms.ComboBox
    Friend WithEvents chkLogEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVncPort As JalsaTro.BaseUtil.TextBoxEx
End Class
