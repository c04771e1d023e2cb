using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace App
{
    public enum NotificationKind
    {
        Info,
        Warning,
    }

    public delegate void NotificationAction(object[] args);

    /// <summary>
    /// A message kept under its id until removed, with an optional link that runs an action.
    /// </summary>
    public class Notification
    {
        public readonly string Id;
        public readonly NotificationKind Kind;
        public readonly string Title;
        public readonly string Text;
        public readonly string LinkText;
        public readonly bool Closable = true;
        readonly Delegate m_Action;
        readonly object[] m_Args;

        public Notification(string id, NotificationKind kind, string title, string text)
        {
            Id = id;
            Kind = kind;
            Title = title;
            Text = text;
        }

        public Notification(string id, NotificationKind kind, string title, string text, string linkText, NotificationAction action, object[] args)
            : this(id, kind, title, text)
        {
            LinkText = linkText;
            m_Action = action;
            m_Args = args;
        }

        public Notification(string id, NotificationKind kind, string title, string text, string linkText, MethodInvoker action)
            : this(id, kind, title, text)
        {
            LinkText = linkText;
            m_Action = action;
        }

        public Notification(string id, NotificationKind kind, string title, string text, string linkText, MethodInvoker action, bool closable)
            : this(id, kind, title, text, linkText, action)
        {
            Closable = closable;
        }

        /// <summary>Runs the link's action, if there is one.</summary>
        public void RunAction()
        {
            if (m_Action is NotificationAction)
            {
                ((NotificationAction)m_Action)(m_Args);
            }
            else if (m_Action != null)
            {
                ((MethodInvoker)m_Action)();
            }
        }
    }

    /// <summary>
    /// The active notifications. A new id is logged and shown as a tray balloon; showing an id
    /// again only updates it, so a warning repeated by a polling task pops up once.
    /// </summary>
    public static class Notifier
    {
        static readonly Dictionary<string, Notification> s_Active = new Dictionary<string, Notification>();

        public static void Show(Notification notification)
        {
            bool isNew;
            lock (s_Active)
            {
                isNew = !s_Active.ContainsKey(notification.Id);
                s_Active[notification.Id] = notification;
            }
            if (isNew)
            {
                Logger.WriteLine("Notification " + notification.Kind + ": " + notification.Title + " " + notification.Text);
                if (TrayIcon.Current != null)
                {
                    TrayIcon.Current.ShowBalloon(notification);
                }
            }
        }

        public static void Remove(string id)
        {
            lock (s_Active)
            {
                s_Active.Remove(id);
            }
        }

        public static Notification[] GetAll()
        {
            lock (s_Active)
            {
                return new List<Notification>(s_Active.Values).ToArray();
            }
        }
    }
}
