// Example: a worker thread sends two messages to frmMsgBox, hides it, then sends a third,
// pausing between steps, and ends the program.
using System;
using System.Threading;
using System.Windows.Forms;
using JalsaTro.RemoCon;

static class Program
{
    static void Main()
    {
        var box = new frmMsgBox();
        new Thread(() =>
        {
            box.SetMessage("first message");
            box.SetMessage("second message, below the first");
            Thread.Sleep(3000);
            box.HideMessagebox();
            Thread.Sleep(1000);
            box.SetMessage("third message, on its own");
            Thread.Sleep(3000);
            box.Invoke((MethodInvoker)Application.Exit);
        }).Start();
        Application.Run();
    }
}
