/*
 * Trims the process's working set at a 1.5 interval by calling Win32 SetProcessWorkingSetSize with
 * -1 for both sizes, which asks Windows to remove as many pages as it can from the working set. It
 * asks for no own thread and no run at time zero.
 */
using System.Diagnostics;
using App.Scheduling;

namespace App.Maintenance
{
    public class WorkingSetTrimTask : IScheduledTask
    {
        public string Name
        {
            get
            {
                return EncodedStrings.GetStringAt2764();
            }
        }

        public double Interval
        {
            get
            {
                return 1.5;
            }
        }

        public void ExecuteTask()
        {
            NativeMethods.SetProcessWorkingSetSize(Process.GetCurrentProcess().Handle, -1, -1);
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
