using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace JalsaTro.RemoCon
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class frmMsgBox : Form
    {
        // Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            txtMsg = new TextBox();
            btnOK = new Button();
            SuspendLayout();
            // 
            // txtMsg
            // 
            _txtMsg.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            _txtMsg.Location = new System.Drawing.Point(12, 12);
            _txtMsg.Multiline = true;
            _txtMsg.Name = "txtMsg";
            _txtMsg.ReadOnly = true;
            _txtMsg.ScrollBars = ScrollBars.Vertical;
            _txtMsg.Size = new System.Drawing.Size(353, 151);
            _txtMsg.TabIndex = 0;
            // 
            // btnOK
            // 
            _btnOK.Anchor = AnchorStyles.Bottom;
            _btnOK.Location = new System.Drawing.Point(152, 168);
            _btnOK.Name = "btnOK";
            _btnOK.Size = new System.Drawing.Size(75, 23);
            _btnOK.TabIndex = 1;
            _btnOK.Text = "OK";
            _btnOK.UseVisualStyleBackColor = true;
            // 
            // frmMsgBox
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 12.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(377, 198);
            Controls.Add(_btnOK);
            Controls.Add(_txtMsg);
            FormBorderStyle = FormBorderStyle.FixedToolWindow;
            Name = "frmMsgBox";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "メッセージ";
            TopMost = true;
            ResumeLayout(false);
            PerformLayout();
        }

        private IContainer components;
        [AccessedThroughProperty("txtMsg")]
        private TextBox _txtMsg;

        internal virtual TextBox txtMsg
        {
            [DebuggerNonUserCode()]
            get
            {
                return _txtMsg;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                _txtMsg = value;
            }
        }

        [AccessedThroughProperty("btnOK")]
        private Button _btnOK;

        internal virtual Button btnOK
        {
            [DebuggerNonUserCode()]
            get
            {
                return _btnOK;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                if (_btnOK != null)
                {
                    _btnOK.Click -= btnOK_Click;
                }

                _btnOK = value;
                if (_btnOK != null)
                {
                    _btnOK.Click += btnOK_Click;
                }
            }
        }
    }
}
