namespace App.Scheduling
{
    /// <summary>
    /// Interface for a task. A task is something that will be carried out at a determined interval.
    /// </summary>
    public interface IScheduledTask
    {
        /// <summary>
        /// The Name of the Task.
        /// </summary>
        string Name { get; }
        /// <summary>
        /// Interval after which this task will be executed
        /// </summary>
        double Interval { get; }
        /// <summary>
        /// This method is called every <see cref="Interval"/> milliseconds.
        /// </summary>
        void ExecuteTask();
        /// <summary>
        /// Whether to run the first time immediately, or wait the first interval to run
        /// </summary>
        bool ExecuteOnTimeZero { get; }
        /// <summary>
        /// Whether all this task should be run in an independent thread (<see cref="System.Threading.Thread"/>) or in the main thread
        /// </summary>
        bool RunInThread { get; }
    }
    /// <summary>
    /// Task that can be stopped.
    /// </summary>
    internal interface IStoppableTask : IScheduledTask
    {
        /// <summary>
        /// Stop returns nothing, so a caller cannot learn from this call whether the task was
        /// running when it was stopped.
        /// </summary>
        void Stop();
    }
    /// <summary>
    /// Task that can be cancelled while it is running.
    /// </summary>
    internal interface ICancellableTask : IScheduledTask
    {
        bool CancelOnIdleFinish { get; }
        /// <summary>
        /// Cancel returns nothing, so IsRunning is the only member here that reports state; a
        /// caller that needs to know whether cancelling took effect must read it afterwards.
        /// </summary>
        void Cancel();
        bool IsRunning { get; }
    }
}
