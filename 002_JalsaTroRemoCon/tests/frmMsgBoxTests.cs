using System;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using JalsaTro.RemoCon;
using Xunit;

// The box lives on its own UI thread running Application.Run; the test thread calls in as a
// worker thread does.
public class frmMsgBoxTests : IDisposable
{
    private frmMsgBox box;

    public frmMsgBoxTests()
    {
        var ready = new ManualResetEventSlim();
        new Thread(() => { box = new frmMsgBox(); ready.Set(); Application.Run(); }).Start();
        ready.Wait();
    }

    public void Dispose() => box.Invoke((MethodInvoker)Application.ExitThread);

    private T OnUi<T>(Func<T> f) => (T)box.Invoke(f);
    private string Text => OnUi(() => box.Controls["txtMsg"].Text);
    private bool Shown => OnUi(() => box.Visible);

    private static readonly string Stamp = @"----------<\d{4}/\d\d/\d\d \d\d:\d\d:\d\d>----------\r?\n";

    [Fact]
    public void SetMessageFromWorkerShowsTextUnderDateLine()
    {
        box.SetMessage("hello");
        Assert.True(Shown);
        Assert.Matches("^" + Stamp + @"hello\r?\n$", Text);
    }

    [Fact]
    public void SecondMessageWhileOpenGoesBelowFirst()
    {
        box.SetMessage("one");
        box.SetMessage("two");
        Assert.Matches("^" + Stamp + @"one\r?\n" + Stamp + @"two\r?\n$", Text);
    }

    [Fact]
    public void OkAndClosingHideAndClearAndNextMessageStartsFresh()
    {
        box.SetMessage("one");
        OnUi(() => { ((Button)box.Controls["btnOK"]).PerformClick(); return 0; });
        Assert.False(Shown);
        Assert.Equal("", Text);

        box.SetMessage("two");
        OnUi(() => { box.Close(); return 0; });
        Assert.False(Shown);
        Assert.Equal("", Text);

        box.SetMessage("three");
        Assert.True(Shown);
        Assert.Matches("^" + Stamp + @"three\r?\n$", Text);
    }

    [Fact]
    public void HideMessageboxFromWorkerHides()
    {
        box.SetMessage("one");
        box.HideMessagebox();
        Assert.False(Shown);
    }
}
