using System;
using System.Collections.Generic;

namespace App
{
    public enum TaskState
    {
        ActivityChanged,
        SettingsChanged,
        CpuLoad,
        Life,
        TotalLife,
        Temp,
        TempHi,
        DiskUsage,
    }

    /// <summary>
    /// A posted notice: its state, an optional subject (e.g. the drive it is about) and, for
    /// ActivityChanged, whether a task is now busy.
    /// </summary>
    public class TaskNotice
    {
        public readonly TaskState __nffd560d182369b08a8b3ed35;
        public readonly object Data;
        public bool Result;

        public TaskNotice(TaskState state)
            : this(state, null)
        {
        }

        public TaskNotice(TaskState state, object data)
        {
            __nffd560d182369b08a8b3ed35 = state;
            Data = data;
        }
    }

    public delegate void ProcessCallback(TaskNotice notice);

    /// <summary>
    /// In-process notice hub: subscribers are called on the posting thread for the states they
    /// asked for.
    /// </summary>
    public class TaskScheduler
    {
        static readonly TaskScheduler s_Instance = new TaskScheduler();
        readonly List<KeyValuePair<ProcessCallback, TaskState[]>> m_Subscribers = new List<KeyValuePair<ProcessCallback, TaskState[]>>();

        public static TaskScheduler GetInstance()
        {
            return s_Instance;
        }

        public void Subscribe(ProcessCallback callback, TaskState[] states)
        {
            lock (m_Subscribers)
            {
                m_Subscribers.Add(new KeyValuePair<ProcessCallback, TaskState[]>(callback, states));
            }
        }

        public void Post(TaskState state)
        {
            Post(new TaskNotice(state));
        }

        public void Post(TaskState state, object data)
        {
            Post(new TaskNotice(state, data));
        }

        public void Post(TaskNotice notice)
        {
            List<KeyValuePair<ProcessCallback, TaskState[]>> subscribers;
            lock (m_Subscribers)
            {
                subscribers = new List<KeyValuePair<ProcessCallback, TaskState[]>>(m_Subscribers);
            }
            foreach (KeyValuePair<ProcessCallback, TaskState[]> subscriber in subscribers)
            {
                if (Array.IndexOf(subscriber.Value, notice.__nffd560d182369b08a8b3ed35) >= 0)
                {
                    subscriber.Key(notice);
                }
            }
        }
    }
}
