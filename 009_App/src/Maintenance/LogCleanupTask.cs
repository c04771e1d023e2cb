/*
 * Once at start and then on an interval of 86400, deletes Logger.LogFile when it is larger than
 * 5,242,880 bytes (5 MiB).
 */
using System.Windows.Forms;
using App.Scheduling;

namespace App.Maintenance
{
    internal class LogCleanupTask : IScheduledTask
    {
        #region TaskInterval Members

        public string Name
        {
            get
            {
                return "HLTRCleaner";
            }
        }

        public double Interval
        {
            get
            {
                return 86400;
            }
        }

        public void ExecuteTask()
        {
            // The check and the delete both run under the lock on typeof(Logger), so any code that
            // takes the same lock cannot touch the file between them.
            lock (typeof(Logger))
            {
                if (System.IO.File.Exists(Logger.LogFile) && new System.IO.FileInfo(Logger.LogFile).Length > 5242880L) System.IO.File.Delete(Logger.LogFile);
            }
        }

        public bool ExecuteOnTimeZero
        {
            get
            {
                return true;
            }
        }

        public bool RunInThread
        {
            get
            {
                return true;
            }
        }

        #endregion
    }
}
