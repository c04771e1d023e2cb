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
            lock (typeof(global::__n6b86b273ff34fce19d6b804e.Logger))
            {
                if (System.IO.File.Exists(global::__n6b86b273ff34fce19d6b804e.X.sA()) && new System.IO.FileInfo(global::__n6b86b273ff34fce19d6b804e.X.sA()).Length > 5242880L) System.IO.File.Delete(global::__n6b86b273ff34fce19d6b804e.X.sA());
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
