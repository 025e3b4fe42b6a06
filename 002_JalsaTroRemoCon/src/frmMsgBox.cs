/*
 * Shows timestamped messages in a reusable window that hides instead of closing. SetMessage and
 * HideMessagebox can be called from any thread: they hand off to the UI thread with Invoke when
 * needed. showMessage then appends or replaces the text and shows the form, and messageboxHide
 * hides the form and clears the text. Because user close requests become hides, the instance stays
 * usable.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace JalsaTro.RemoCon
{
    public partial class frmMsgBox
    {
        private delegate void showMessageDelegate(string strMsg);
        private delegate void hideMessageDelegate();
        public frmMsgBox()
        {
            this.FormClosing += frmMsgBox_FormClosing;
            InitializeComponent();
            // Creates the window handle now so InvokeRequired and Invoke work from worker threads
            // before the form is first shown.
            this.CreateHandle();
        }

        public void SetMessage(string strMsg)
        {
            if (this.InvokeRequired)
            {
                showMessageDelegate d = showMessage;
                this.Invoke(d, new object[] { strMsg });
            }
            else
            {
                showMessage(strMsg);
            }
        }

        private void showMessage(string strMsg)
        {
            string tmp = "----------<" + Strings.Format(DateAndTime.Now, "yyyy/MM/dd HH:mm:ss") + ">----------" + Environment.NewLine + strMsg + Environment.NewLine;
            // While the form is visible, entries pile up; a hidden form starts over with only this
            // entry.
            if (this.Visible)
            {
                this.txtMsg.Text += tmp;
            }
            else
            {
                this.txtMsg.Text = tmp;
            }

            this.txtMsg.SelectionStart = 0;
            this.txtMsg.SelectionLength = 0;
            this.Show();
        }

        private void frmMsgBox_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Only user closes are cancelled; other close reasons still close the form.
            if (e.CloseReason == CloseReason.UserClosing)
            {
                // キャンセルしてメッセージ非表示
                e.Cancel = true;
                HideMessagebox();
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // メッセージ非表示
            HideMessagebox();
        }

        public void HideMessagebox()
        {
            if (this.InvokeRequired)
            {
                hideMessageDelegate d = messageboxHide;
                this.Invoke(d);
            }
            else
            {
                messageboxHide();
            }
        }

        private void messageboxHide()
        {
            this.Hide();
            this.txtMsg.Text = "";
        }
    }
}
