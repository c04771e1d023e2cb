/*
 * A scheduled task whose ExecuteTask does nothing. It reports a 0.15 interval, no run at time zero
 * and no own thread, and Program adds it as the last task.
 */
using App.Scheduling;

namespace App.Maintenance
{
    class NoOpTask : IScheduledTask
    {
        public string Name
        {
            get
            {
                return EncodedStrings.GetStringAt1610();
            }
        }

        public double Interval
        {
            get
            {
                return 0.15;
            }
        }

        public void ExecuteTask()
        {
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
                return false;
            }
        }
    }
}
