/*
 * Runs a quick surface scan of each drive whose last recorded scan is more than seven days old,
 * and blocks its thread until the scan engine finishes or the task is cancelled. ExecuteTask
 * attaches handlers to the shared scan engine, starts it with one request per due drive, and polls
 * progress once a second. The handlers mark drives as scanning, store each drive's stage and
 * overall percentages, and when a drive ends, record its scan date and raise or clear a bad-sector
 * warning. m_bRunning prevents overlapping runs and also ends the polling loop.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using App.Scheduling;
using HDDObserver.Implementation.DF;

namespace App.Maintenance
{
    public partial class DiskMonitorTask : IScheduledTask, ICancellableTask
    {
        /// <summary>
        /// Compared against whole elapsed days, so a drive is due only after more than seven full
        /// days.
        /// </summary>
        private const int MaxDaysWithoutCheck = 7;
        /// <summary>
        /// Set while a scan started by this task is running; cleared by ScanEngine_Finished, Cancel
        /// or the end of ExecuteTask.
        /// </summary>
        private bool m_bRunning;

        public string Name
        {
            get
            {
                return EncodedStrings.GetStringAt590();
            }
        }

        public double Interval
        {
            get
            {
                // The setting key is the task name plus a fixed suffix, and the value defaults to
                // 3600.
                return CSettingsHelper.GetIntSetting(string.Concat(Name, EncodedStrings.GetStringAt3482()), 3600);
            }
        }

        public void ExecuteTask()
        {
            // A run is skipped when this config entry, which also holds the bad-sector threshold,
            // is disabled, when this task is already scanning, or when the engine is busy.
            if (!ConfigReader.IsEnabled(EncodedStrings.GetStringAt3062()))
            {
                return;
            }
            if (m_bRunning)
            {
                return;
            }
            if (ScanEngine.GetInstance().IsBusy())
            {
                return;
            }

            Logger.WriteLine(EncodedStrings.GetStringAt2238());
            m_bRunning = true;

            // Handlers are attached before Start, so no drive event of this run is missed.
            ScanEngine.GetInstance().AddFinished(new EventHandler(ScanEngine_Finished));
            ScanEngine.GetInstance().AddProgressChanged(new EventHandler<ScanProgressEventArgs>(ScanEngine_ProgressChanged));
            ScanEngine.GetInstance().AddDriveStarted(new EventHandler<ScanEventArgs>(ScanEngine_DriveStarted));
            ScanEngine.GetInstance().AddDriveFinished(new EventHandler<ScanEventArgs>(ScanEngine_DriveFinished));

            m_Drives = DriveInfoEntry.GetAll();
            List<TaskRequest> requests = new List<TaskRequest>();
            foreach (DriveInfoEntry drive in m_Drives)
            {
                char driveLetter = drive.GetName()[0];
                // A drive with no stored date reads DateTime.MinValue and is always due; for
                // example, 8 days 2 hours gives Days 8 and is scanned, while 7 days 23 hours gives
                // Days 7 and is not.
                DateTime lastCheck = CSettingsHelper.GetDateTimeSetting(LastCheckSetting(driveLetter), DateTime.MinValue);
                TimeSpan elapsed = DateTime.Now - lastCheck;
                if (elapsed.Days > MaxDaysWithoutCheck)
                {
                    // Each due drive gets a quick-mode request with its full name, while the
                    // settings and lookups use only the first character.
                    requests.Add(new TaskRequest(drive.GetName(), ScanMode.Quick, 0.1, 50));
                }
            }

            if (requests.Count > 0)
            {
                ScanEngine.GetInstance().Start(requests.ToArray());
                // Blocks the calling thread, polling once a second, until the finished handler or
                // Cancel clears the flag.
                while (m_bRunning)
                {
                    UpdateProgress(ScanEngine.GetInstance().GetProgress());
                    System.Threading.Thread.Sleep(1000);
                }
                Logger.WriteLine(EncodedStrings.GetStringAt1004());
            }
            // With no drive due no scan clears the flag; left set, it would skip every later run.
            m_bRunning = false;

            // Detaches the same handler methods that were attached at the start of the run.
            ScanEngine.GetInstance().RemoveFinished(new EventHandler(ScanEngine_Finished));
            ScanEngine.GetInstance().RemoveProgressChanged(new EventHandler<ScanProgressEventArgs>(ScanEngine_ProgressChanged));
            ScanEngine.GetInstance().RemoveDriveStarted(new EventHandler<ScanEventArgs>(ScanEngine_DriveStarted));
            ScanEngine.GetInstance().RemoveDriveFinished(new EventHandler<ScanEventArgs>(ScanEngine_DriveFinished));
        }

        /// <summary>The setting that holds a drive's last surface-scan date.</summary>
        static string LastCheckSetting(char driveLetter)
        {
            // The letter is upper-cased, so c and C map to one setting.
            return string.Concat(EncodedStrings.GetStringAt1424(), driveLetter.ToString().ToUpper(), EncodedStrings.GetStringAt1356());
        }

        void ScanEngine_DriveFinished(object sender, ScanEventArgs e)
        {
            // The drive is found by the first character of the request's name, as in
            // ScanEngine_DriveStarted.
            DriveInfoEntry drive = DriveInfoEntry.FromLetter(e.Request.DriveName[0]);
            drive.SetScanning(false);
            drive.Checked = true;
            // The date that ExecuteTask reads back, so the drive waits a week for its next scan.
            CSettingsHelper.SetSetting(LastCheckSetting(e.Request.DriveName[0]), DateTime.Now.ToString("o"));
            // When the count exceeds the configured threshold, a warning keyed by the drive name
            // and a fixed suffix is shown; otherwise the warning under that key is removed, so a
            // clean rescan clears it.
            if (ConfigReader.IsEnabled(EncodedStrings.GetStringAt3062())
                && drive.GetBadSectorCount() > ConfigReader.GetValue(EncodedStrings.GetStringAt3062()))
            {
                Notifier.Show(new Notification(
                    string.Concat(drive.GetName(), EncodedStrings.GetStringAt26()),
                    NotificationKind.Warning,
                    EncodedStrings.GetStringAt3000(),
                    string.Format(EncodedStrings.GetStringAt2332(), drive.GetName(), drive.GetBadSectorCount()),
                    EncodedStrings.GetStringAt968(),
                    new MethodInvoker(ShowDriveDetails)));
                return;
            }
            Notifier.Remove(string.Concat(drive.GetName(), EncodedStrings.GetStringAt26()));
        }

        void ShowDriveDetails()
        {
            EventHub.OpenForm(typeof(DriveDetailsForm), false);
        }

        void ScanEngine_DriveStarted(object sender, ScanEventArgs e)
        {
            DriveInfoEntry.FromLetter(e.Request.DriveName[0]).SetScanning(true);
        }

        void ScanEngine_ProgressChanged(object sender, ScanProgressEventArgs e)
        {
            UpdateProgress(ScanEngine.GetInstance().GetProgress());
        }

        void UpdateProgress(ScanProgress progress)
        {
            if (progress == null)
            {
                return;
            }

            // Adding 1 to the length keeps the division defined when the length is zero; for
            // example, position 500 of length 999 gives 50000 / 1000 = 50. The value is capped at
            // 99, so it never reads complete.
            int percent = (int)(progress.GetPosition() * 100ul / (progress.GetLength() + 1ul));
            if (percent >= 100)
            {
                percent = 99;
            }
            if (percent < 0)
            {
                percent = 0;
            }

            string driveName = progress.GetDriveName();
            // Stage progress is stored only once at least one item is checked; for example, 3 of 4
            // checked gives 75.
            if (progress.GetCheckedCount() > 0ul)
            {
                int stagePercent = (int)((float)progress.GetCheckedCount() / (float)progress.GetTotalCount() * 100f);
                if (stagePercent >= 0)
                {
                    DriveInfoEntry drive = DriveInfoEntry.FromLetter(driveName[0]);
                    drive.SetStagePercent(stagePercent);
                    drive.SetProgressPercent(percent);
                    Logger.WriteLine(string.Format(EncodedStrings.GetStringAt322(), percent, stagePercent), true);
                }
            }
        }

        void ScanEngine_Finished(object sender, EventArgs e)
        {
            // Clearing the flag ends the polling loop in ExecuteTask.
            m_bRunning = false;
        }

        public bool ExecuteOnTimeZero
        {
            get
            {
                return false;
            }
        }

        public bool RunInThread
        {
            get
            {
                return true;
            }
        }

        public bool CancelOnIdleFinish
        {
            get
            {
                return true;
            }
        }

        public void Cancel()
        {
            // Clears the scanning mark on every known drive, not only the requested ones, then
            // clears the flag so the polling loop ends, and stops the engine.
            foreach (DriveInfoEntry drive in DriveInfoEntry.GetAll())
            {
                drive.SetScanning(false);
            }
            m_bRunning = false;
            ScanEngine.GetInstance().Stop(true);
        }

        public bool IsRunning
        {
            get
            {
                return m_bRunning;
            }
        }
    }
}
