using System;
using System.Drawing;
using System.Windows.Forms;

namespace App
{
    /// <summary>
    /// The notification-area icon: visible from the start, drawn from the given image with the
    /// power level as a bar and a busy mark; blinking swaps it with a blank icon. Calls from
    /// task threads are passed to the thread that created it.
    /// </summary>
    public class TrayIcon
    {
        public static TrayIcon Current;

        readonly NotifyIcon m_NotifyIcon = new NotifyIcon();
        readonly Control m_Ui = new Control();
        readonly Bitmap m_Image;
        readonly Timer m_BlinkTimer = new Timer();
        Icon m_Icon;
        Icon m_Blank;
        float m_Level;
        bool m_Busy;
        Notification m_Balloon;

        public TrayIcon(ContextMenuStrip menu, Image icon)
        {
            m_Ui.CreateControl();
            m_Image = new Bitmap(icon ?? SystemIcons.Application.ToBitmap(), 16, 16);
            m_Blank = Icon.FromHandle(new Bitmap(16, 16).GetHicon());
            m_BlinkTimer.Interval = 500;
            m_BlinkTimer.Tick += delegate { m_NotifyIcon.Icon = m_NotifyIcon.Icon == m_Icon ? m_Blank : m_Icon; };
            m_NotifyIcon.BalloonTipClicked += delegate { if (m_Balloon != null) m_Balloon.RunAction(); };
            Redraw();
            m_NotifyIcon.ContextMenuStrip = menu;
            m_NotifyIcon.Visible = true;
            Current = this;
            Logger.WriteLine("Tray icon shown");
        }

        public void AddMouseClick(MouseEventHandler handler)
        {
            m_NotifyIcon.MouseClick += handler;
        }

        public void AddMouseMove(MouseEventHandler handler)
        {
            m_NotifyIcon.MouseMove += handler;
        }

        public void Show()
        {
            Ui(delegate { m_NotifyIcon.Visible = true; });
        }

        public void Hide()
        {
            Ui(delegate { m_NotifyIcon.Visible = false; });
        }

        public bool IsVisible()
        {
            return m_NotifyIcon.Visible;
        }

        /// <summary>Level in percent, drawn as a bar on the icon.</summary>
        public void SetLevel(float level)
        {
            m_Level = level;
            Ui(Redraw);
        }

        public void SetText(string text)
        {
            Ui(delegate { m_NotifyIcon.Text = text.Length > 63 ? text.Substring(0, 63) : text; });
        }

        public void SetBusy(bool busy)
        {
            m_Busy = busy;
            Ui(Redraw);
        }

        public void SetBlinking(bool blinking)
        {
            Ui(delegate
            {
                m_BlinkTimer.Enabled = blinking;
                m_NotifyIcon.Icon = m_Icon;
            });
        }

        public void ShowBalloon(Notification notification)
        {
            Ui(delegate
            {
                m_Balloon = notification;
                m_NotifyIcon.ShowBalloonTip(5000, notification.Title, notification.Text,
                    notification.Kind == NotificationKind.Warning ? ToolTipIcon.Warning : ToolTipIcon.Info);
            });
        }

        void Redraw()
        {
            Bitmap bitmap = new Bitmap(m_Image);
            using (Graphics graphics = Graphics.FromImage(bitmap))
            {
                int height = (int)(16 * Math.Max(0f, Math.Min(100f, m_Level)) / 100);
                graphics.FillRectangle(Brushes.LimeGreen, 13, 16 - height, 3, height);
                if (m_Busy)
                {
                    graphics.FillEllipse(Brushes.Orange, 0, 0, 5, 5);
                }
            }
            m_Icon = Icon.FromHandle(bitmap.GetHicon());
            m_NotifyIcon.Icon = m_Icon;
        }

        void Ui(MethodInvoker action)
        {
            if (m_Ui.InvokeRequired)
            {
                m_Ui.BeginInvoke(action);
            }
            else
            {
                action();
            }
        }
    }
}
