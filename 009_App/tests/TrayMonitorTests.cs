using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using App;
using App.Maintenance;
using App.Scheduling;
using HDDObserver.Implementation.DF;
using Xunit;

// The tasks share the program's settings, notifications and WinForms thread: run the tests one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class TrayMonitorTests
{
    class CountingTask : IScheduledTask
    {
        public int Runs;
        public string Name { get { return "counting"; } }
        public double Interval { get { return 0.1; } }
        public void ExecuteTask() { Runs++; }
        public bool ExecuteOnTimeZero { get { return false; } }
        public bool RunInThread { get { return false; } }
    }

    [Fact]
    public void RunnerRunsATaskOnItsIntervalUntilStopped()
    {
        CountingTask task = new CountingTask();
        TaskRunner runner = new TaskRunner();
        runner.AddTasks(new IScheduledTask[] { task });
        runner.Start();
        // The first log line sets up the program's folders and may take a moment; then it runs every 0.1 s.
        Assert.True(SpinWait.SpinUntil(() => task.Runs >= 3, 10000));
        runner.Stop();
        int runs = task.Runs;
        Thread.Sleep(300);
        Assert.Equal(runs, task.Runs);
    }

    [Fact]
    public void LogTrimDeletesOnlyALogOverItsLimit()
    {
        Logger.LogFile = Path.GetTempFileName();
        File.WriteAllBytes(Logger.LogFile, new byte[5242880]);
        new LogCleanupTask().ExecuteTask();
        Assert.True(File.Exists(Logger.LogFile));
        File.WriteAllBytes(Logger.LogFile, new byte[5242881]);
        new LogCleanupTask().ExecuteTask();
        Assert.False(File.Exists(Logger.LogFile));
    }

    [Fact]
    public void DriveBelowItsFreeSpaceLimitRaisesAWarning()
    {
        HDDLib.DeviceSimulation.ReportsSmart = true;
        DriveInfoEntry.LoadAll();
        string drive = DriveInfoEntry.GetAll()[0].GetName();
        // The limit keys are hidden strings (blank), so one limit serves every check.
        CSettingsHelper.SetSetting(".Enabled", "True");
        CSettingsHelper.SetSetting("", "101");
        // The drive's own checks, which run on the Life notice, share the id: look before them.
        Notification[] seen = null;
        TaskScheduler.GetInstance().Subscribe(e => seen = seen ?? Notifier.GetAll(), new[] { TaskState.Life });
        try
        {
            new ProcessMonitorTask().ExecuteTask();
        }
        finally
        {
            // The blank key is shared by every hidden setting: clear it for the other tests (closing a
            // second handle on the settings key would break the store's own one under Mono).
            CSettingsHelper.SetSetting("", "");
            CSettingsHelper.SetSetting(".Enabled", "False");
        }
        Assert.Contains(seen, n => n.Id == drive && n.Kind == NotificationKind.Warning);
    }

    [Fact]
    public void ExitFromTheMenuClosesTheStatusWindowWhichAPlainCloseOnlyHides()
    {
        App.EventHub window = new App.EventHub(new ProcessInfo[0]);
        window.Show();
        window.Close();
        Assert.False(window.IsDisposed || window.Visible);
        App.EventHub.GetMenuItems().Last().PerformClick();
        // Application.Exit closes every window unless one cancels, which would abort the exit.
        Assert.True(window.IsDisposed);
    }

    [Fact]
    public void ADriveScannedOnceIsNotScannedAgainWithinTheWeek()
    {
        DriveInfoEntry.LoadAll();
        string drive = DriveInfoEntry.GetAll()[0].GetName();
        // The scan's switch and the date's key are hidden strings: ".Enabled" and the drive's letter.
        CSettingsHelper.SetSetting(".Enabled", "True");
        bool started = false;
        try
        {
            // The engine tells the task that asked for the scan that the drive is done.
            typeof(DiskMonitorTask).GetMethod("ScanEngine_DriveFinished", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(new DiskMonitorTask(), new object[] { null, new ScanEventArgs(new TaskRequest(drive, ScanMode.Quick, 0.1, 50)) });
            // A new task (as after a restart) starts no scan of it.
            DiskMonitorTask task = new DiskMonitorTask();
            EventHandler<ScanEventArgs> onStart = (sender, e) => { started = true; task.Cancel(); };
            ScanEngine.GetInstance().AddDriveStarted(onStart);
            task.ExecuteTask();
            ScanEngine.GetInstance().RemoveDriveStarted(onStart);
        }
        finally
        {
            CSettingsHelper.SetSetting(".Enabled", "False");
            CSettingsHelper.SetSetting(drive.Substring(0, 1).ToUpper(), "");
        }
        Assert.False(started);
    }

    [Fact]
    public void ARunWithNoDriveDueLeavesTheNextRunFreeToScanADriveDueByThen()
    {
        DriveInfoEntry.LoadAll();
        string letter = DriveInfoEntry.GetAll()[0].GetName().Substring(0, 1).ToUpper();
        CSettingsHelper.SetSetting(".Enabled", "True");
        bool started = false;
        DiskMonitorTask task = new DiskMonitorTask();
        EventHandler<ScanEventArgs> onStart = (sender, e) => { started = true; task.Cancel(); };
        try
        {
            // Checked now: the first run finds no drive due.
            CSettingsHelper.SetSetting(letter, DateTime.Now.ToString("o"));
            task.ExecuteTask();
            CSettingsHelper.SetSetting(letter, DateTime.Now.AddDays(-8).ToString("o"));
            ScanEngine.GetInstance().AddDriveStarted(onStart);
            task.ExecuteTask();
        }
        finally
        {
            ScanEngine.GetInstance().RemoveDriveStarted(onStart);
            CSettingsHelper.SetSetting(".Enabled", "False");
            CSettingsHelper.SetSetting(letter, "");
        }
        Assert.True(started);
    }

    [Fact]
    public void EachPolledDriveHasTheSerialTemperatureAndHealthTheDeviceReports()
    {
        HDDLib.DeviceSimulation.ReportsSmart = true;
        ProcessMonitorTask task = new ProcessMonitorTask();
        task.ExecuteTask();
        ProcessInfo disk = task.GetProcesses()[0];
        using (HDDLib.HDDMonitorWrapper device = new HDDLib.HDDMonitorWrapper())
        {
            device.Refresh();
            Assert.Equal(device.SerialNumber, disk.__n2f74d62c5e51079f4e0db990);
            Assert.Equal(device.TemperatureCelsius, disk.__na63266a0f924b8eb2b433776);
            Assert.Equal(device.Reliability, disk.__n6e0a3739682be074f93c7a26);
        }
    }
}
