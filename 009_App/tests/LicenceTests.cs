using System.Linq;
using App;
using App.Maintenance;
using Xunit;

public class LicenceTests
{
    // Unactivated, in a fresh trial: the hourly reminder shows the days left (007's LicenseManager) in a notification.
    [Fact]
    public void ReminderShowsTheDaysLeftWhileUnactivated()
    {
        SettingsStore.Write("TimeBomb", "");
        new ExportReportTask().ExecuteTask();
        Assert.False(AppState.IsActivated());
        Assert.Contains(Notifier.GetAll(), n => n.Kind == NotificationKind.Info && n.Text == "10");
    }
}
