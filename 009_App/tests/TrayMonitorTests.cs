using System;
using System.IO;
using System.Linq;
using System.Threading;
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
        runner.Stop2();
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
            // The blank key is shared by every hidden setting: leave it as it was for the other tests.
            using (var key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(@"Software\" + NorlaRia.Base.CONSTS.COMPANY_NAME + @"\" + NorlaRia.Base.CONSTS.PROGRAM_NAME, true))
            {
                key.DeleteValue("", false);
                key.DeleteValue(".Enabled", false);
            }
        }
        Assert.Contains(seen, n => n.Id == drive && n.Kind == NotificationKind.Warning);
    }
}
