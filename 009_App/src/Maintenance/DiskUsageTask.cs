/*
 * Once at start and then on a 600 interval, with RunInThread set, adds up the bytes held by the
 * folders and files that BackupFolders lists, both in total and per drive letter, and posts a
 * DiskUsage notice. When the GUI.OldBackupSum.LimitMB option is enabled and the total in megabytes
 * reaches its value, an info notification offers to open SettingsForm; below the limit that
 * notification is withdrawn. The scan only reads sizes and deletes nothing.
 */
using System;
using System.IO;
using System.Windows.Forms;
using App.Host;
using App.Scheduling;
using HDDObserver.Implementation.DF;

namespace App.Maintenance
{
    public class DiskUsageTask : ScheduledTask
    {
        #region ScheduledTask Members

        public override string Name
        {
            get
            {
                return "OldBackupVersionsCleanerTask";
            }
        }

        public override double Interval
        {
            get
            {
                return 600;
            }
        }

        public override void Execute()
        {
            // With the limit option off, the whole scan is skipped, so neither the per-drive sums
            // nor the DiskUsage notice are refreshed on that run.
            if (!ConfigReader.IsEnabled("GUI.OldBackupSum.LimitMB"))
            {
                return;
            }
            RemoveOldFiles();
        }

        public override bool ExecuteOnTimeZero
        {
            get
            {
                return true;
            }
        }

        public override bool RunInThread
        {
            get
            {
                return true;
            }
        }

        #endregion

        static void RemoveOldFiles()
        {
            try
            {
                DriveInfoEntry[] drives = DriveInfoEntry.GetAll();
                // Each drive's accumulator is first set to 0 through __n3896078db33d5c8576d4e8b5,
                // so the additions below start from zero on every run instead of piling onto the
                // last run's sums.
                foreach (DriveInfoEntry drive in drives)
                {
                    drive.__n3896078db33d5c8576d4e8b5(0L);
                }

                long sizeTotal = 0;

                string[] dirEntries = global::__n6b86b273ff34fce19d6b804e.BackupFolders.GetFolders();
                // The entries come back as a flat array that is read two at a time; only the even
                // indexes are used, as paths. A path's first character picks the drive, so a
                // folder under D: is added to drive D by reading its value through
                // __n4676a110a97fbc1508b895dc and writing back the sum.
                for (int c = 0; c < dirEntries.Length; c += 2)
                {
                    long dirSize = GetDirectorySize(new DirectoryInfo(dirEntries[c]));
                    sizeTotal += dirSize;
                    DriveInfoEntry drive = DriveInfoEntry.FromLetter(dirEntries[c][0]);
                    drive.__n3896078db33d5c8576d4e8b5(drive.__n4676a110a97fbc1508b895dc() + dirSize);
                }

                string[] fileEntries = global::__n6b86b273ff34fce19d6b804e.BackupFolders.GetFiles();
                for (int c = 0; c < fileEntries.Length; c += 2)
                {
                    // Listed files that no longer exist are skipped, and Thread.Sleep(0) yields
                    // the rest of the time slice between files.
                    if (File.Exists(fileEntries[c]))
                    {
                        FileInfo fi = new FileInfo(fileEntries[c]);
                        sizeTotal += fi.Length;
                        DriveInfoEntry drive = DriveInfoEntry.FromLetter(fileEntries[c][0]);
                        drive.__n3896078db33d5c8576d4e8b5(drive.__n4676a110a97fbc1508b895dc() + fi.Length);
                        System.Threading.Thread.Sleep(0);
                    }
                }

                // Converts bytes to whole megabytes by integer division: 3,670,016 bytes becomes
                // 3, so the limit is reached only by full megabytes.
                sizeTotal /= 1048576L;

                if (sizeTotal >= ConfigReader.GetValue("GUI.OldBackupSum.LimitMB"))
                {
                    // The show call and the remove call below use the same key string, so the
                    // remove targets exactly this notification.
                    Notifier.Show(new Notification(EncodedStrings.GetStringAt156(), NotificationKind.Info, EncodedStrings.GetStringAt2970(), String.Format(EncodedStrings.GetStringAt2478(), sizeTotal), EncodedStrings.GetStringAt2882(), new MethodInvoker(OpenSettings)));
                }
                else
                {
                    Notifier.Remove(EncodedStrings.GetStringAt156());
                }

                TaskScheduler.GetInstance().Post(new TaskNotice(TaskState.DiskUsage));
            }
            catch (Exception e)
            {
                Logger.HandleException(e, false);
            }
        }
        /// <summary>
        /// Sums file lengths under RootDir recursively, and a missing directory counts as 0. An
        /// exception at any level makes that directory count 0, while its parent keeps the sums of
        /// its other children.
        /// </summary>
        public static long GetDirectorySize(DirectoryInfo RootDir)
        {
            try
            {
                if (!RootDir.Exists) return 0;

                long size = 0;

                System.IO.FileInfo[] FileList = RootDir.GetFiles();
                foreach (FileInfo curFileInfo in FileList)
                {
                    size += curFileInfo.Length;
                    System.Threading.Thread.Sleep(0);
                }

                DirectoryInfo[] dirEntries = RootDir.GetDirectories();
                foreach (DirectoryInfo curDir in dirEntries)
                {
                    size += GetDirectorySize(curDir);
                }
                return size;
            }
            catch (Exception e)
            {
                Logger.HandleException(e, false);
            }

            return 0;
        }

        static void OpenSettings()
        {
            EventHub.OpenForm(typeof(SettingsForm), true);
        }
    }
}
