/*
 * ExecuteTask, the entry point the scheduler sees, runs the subclass's Execute and then raises
 * Finished. If Execute throws, Finished is not raised.
 */
using System;

namespace App.Scheduling
{
    public abstract class ScheduledTask : IScheduledTask
    {
        #region events
        EventHandler finished;
        public event EventHandler Finished
        {
            add { finished += value; }
            remove { finished -= value; }
        }
        #endregion

        protected ScheduledTask()
        {
        }

        public abstract string Name { get; }

        public abstract double Interval { get; }

        public abstract void Execute();

        public abstract bool ExecuteOnTimeZero { get; }

        public abstract bool RunInThread { get; }

        public void ExecuteTask()
        {
            Execute();
            if (finished != null)
                finished(this, EventArgs.Empty);
        }
    }
}
