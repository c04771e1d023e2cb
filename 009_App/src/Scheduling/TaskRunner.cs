using System;
using System.Collections.Generic;
using System.Threading;
using App.Host;

namespace App.Scheduling
{
    /// <summary>
    /// Runs each task every <see cref="IScheduledTask.Interval"/> seconds on the runner's own
    /// thread, or on a thread of its own when RunInThread is set. A task's exception goes to
    /// the Faulted handlers and the task keeps its schedule.
    /// </summary>
    public class TaskRunner
    {
        readonly List<IScheduledTask> m_Tasks = new List<IScheduledTask>();
        readonly HashSet<IScheduledTask> m_Started = new HashSet<IScheduledTask>();
        EventHandler<ExceptionEventArgs> m_Faulted;
        Thread m_Thread;
        volatile bool m_Running;

        public void AddFaulted(EventHandler<ExceptionEventArgs> handler)
        {
            m_Faulted += handler;
        }

        public void AddTasks(IScheduledTask[] tasks)
        {
            m_Tasks.AddRange(tasks);
        }

        public void Start()
        {
            m_Running = true;
            m_Thread = new Thread(Loop);
            m_Thread.IsBackground = true;
            m_Thread.Start();
        }

        /// <summary>
        /// Ends the schedule, then stops the stoppable tasks and cancels the running ones.
        /// </summary>
        public void Stop()
        {
            m_Running = false;
            if (m_Thread != null)
            {
                m_Thread.Join(5000);
            }
            foreach (IScheduledTask task in m_Tasks)
            {
                if (task is IStoppableTask)
                {
                    ((IStoppableTask)task).Stop();
                }
                if (task is ICancellableTask && ((ICancellableTask)task).IsRunning)
                {
                    ((ICancellableTask)task).Cancel();
                }
            }
        }

        void Loop()
        {
            DateTime[] due = new DateTime[m_Tasks.Count];
            for (int i = 0; i < due.Length; i++)
            {
                due[i] = m_Tasks[i].ExecuteOnTimeZero ? DateTime.Now : DateTime.Now.AddSeconds(m_Tasks[i].Interval);
                Logger.WriteLine(string.Format("Task {0} scheduled every {1} s", m_Tasks[i].GetType().Name, m_Tasks[i].Interval));
            }
            while (m_Running)
            {
                for (int i = 0; i < due.Length && m_Running; i++)
                {
                    if (DateTime.Now < due[i])
                    {
                        continue;
                    }
                    IScheduledTask task = m_Tasks[i];
                    due[i] = DateTime.Now.AddSeconds(task.Interval);
                    if (task.RunInThread)
                    {
                        Thread worker = new Thread(delegate () { Run(task); });
                        worker.IsBackground = true;
                        worker.Start();
                    }
                    else
                    {
                        Run(task);
                    }
                }
                Thread.Sleep(50);
            }
        }

        void Run(IScheduledTask task)
        {
            lock (m_Started)
            {
                if (m_Started.Add(task))
                {
                    Logger.WriteLine("Task " + task.GetType().Name + " runs for the first time");
                }
            }
            if (task.RunInThread)
            {
                TaskScheduler.GetInstance().Post(new TaskNotice(TaskState.ActivityChanged) { Result = true });
            }
            try
            {
                task.ExecuteTask();
            }
            catch (Exception exception)
            {
                if (m_Faulted != null)
                {
                    m_Faulted(task, new ExceptionEventArgs(exception));
                }
            }
            finally
            {
                if (task.RunInThread)
                {
                    TaskScheduler.GetInstance().Post(new TaskNotice(TaskState.ActivityChanged));
                }
            }
        }
    }
}
