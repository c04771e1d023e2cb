using System.Windows.Forms;
using RegistryCleaner;
using Xunit;

// The C# dialogs of 007.
public class DialogTests
{
    // The exit dialog closed any other way than by its Exit link counts as cancelled.
    [Fact]
    public void ExitDialogClosedOtherwiseIsCancelled()
    {
        using (var dialog = new ExitDialog())
        {
            dialog.DialogResult = DialogResult.OK;
            dialog.Show();
            dialog.Close();
            Assert.Equal(DialogResult.Cancel, dialog.DialogResult);
        }
    }
}
