using System.Windows.Forms;
using RegistryCleaner;
using Xunit;

// The C# dialogs of 007.
public class DialogTests
{
    // The exit dialog stays open until the user acts; closed any other way than by its Exit link,
    // it counts as cancelled.
    [Fact]
    public void ExitDialogClosedOtherwiseIsCancelled()
    {
        using (var dialog = new ExitDialog())
        using (var timer = new Timer { Interval = 200 })
        {
            bool openWhenClosed = false;
            timer.Tick += (sender, e) => { timer.Stop(); openWhenClosed = dialog.Visible; dialog.Close(); };
            timer.Start();
            Assert.Equal(DialogResult.Cancel, dialog.ShowDialog());
            Assert.True(openWhenClosed);
        }
    }
}
