/*
 * Owns the tray icon and the process window, and keeps them in step with the CPU monitor, the
 * process monitor and scheduler notices. The constructor builds the icon and its context menu and
 * attaches every handler. It creates the window once far off screen, then centres it, and shows it
 * only on a first run. The CPU monitor's events set the icon's level and visibility, and scheduler
 * notices set its busy and blinking state. The tooltip is rebuilt from global stats on mouse
 * moves, and process list refreshes reach the window through Invoke.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using App.Maintenance;

namespace App.Host
{
    public partial class TrayController
    {
        public EventHub progressForm;
        private ProcessMonitorTask processMonitor;
        private readonly CpuMonitorTask cpuMonitor;

        public TrayController(ProcessMonitorTask processMonitorTask, CpuMonitorTask cpuMonitorTask)
        {
            Image icon = ResourceLoader.GetImage(EncodedStrings.GetStringAt1386());
            trayIcon = new TrayIcon(CreateSystemTrayContextMenu(), icon);
            trayIcon.AddMouseClick(new MouseEventHandler(TrayIcon_MouseClick));
            trayIcon.AddMouseMove(new MouseEventHandler(TrayIcon_MouseMove));

            processMonitor = processMonitorTask;
            // A null process monitor is tolerated here and in CreateProgressForm, but the CPU
            // monitor below is dereferenced unconditionally.
            if (processMonitor != null)
            {
                processMonitor.Refreshed += new EventHandler(ProcessMonitor_Refreshed);
            }

            cpuMonitor = cpuMonitorTask;
            cpuMonitor.Alerted += new EventHandler(CpuMonitor_Alerted);
            cpuMonitor.Updated += new EventHandler(CpuMonitor_Updated);

            CreateProgressForm();
            EventHub.AddProgressChanged(new EventHandler<ProgressEventArgs>(EventHub_ProgressChanged));
            Application.ApplicationExit += new EventHandler(Application_ApplicationExit);

            // Only ActivityChanged notices are routed to OnTaskCompleted.
            TaskScheduler scheduler = TaskScheduler.GetInstance();
            ProcessCallback callback = new ProcessCallback(OnTaskCompleted);
            TaskState[] states = new TaskState[] { TaskState.ActivityChanged };
            scheduler.Subscribe(callback, states);
        }

        void Application_ApplicationExit(object sender, EventArgs e)
        {
            trayIcon.Hide();
        }

        static void EventHub_ProgressChanged(object sender, ProgressEventArgs e)
        {
        }

        static void TrayIcon_MouseClick(object sender, MouseEventArgs e)
        {
            // Only the left button opens the status window; other buttons do nothing in this
            // handler.
            if (e.Button == MouseButtons.Left)
            {
                EventHub.ShowStatusWindow();
            }
        }

        void CpuMonitor_Updated(object sender, EventArgs e)
        {
            // An update resets the level to zero and hides the icon; only an alert shows it again.
            trayIcon.SetLevel(0f);
            trayIcon.Hide();
        }

        void CpuMonitor_Alerted(object sender, EventArgs e)
        {
            trayIcon.SetLevel(cpuMonitor.CpuLoad);
            // Only a hidden icon is shown again; its menu, built with it on the window thread, stays.
            if (!trayIcon.IsVisible())
            {
                trayIcon.Show();
            }
        }

        void TrayIcon_MouseMove(object sender, MouseEventArgs e)
        {
            // The text is rebuilt on every mouse move, so it reflects current stats and settings;
            // any error is logged instead of escaping the event.
            try
            {
                // With polled drives the tooltip shows the highest temperature, the two lowest health
                // readings and CPU load; otherwise CPU load is appended only while the details setting
                // is on.
                if (GlobalStats.PendingCount > 0)
                {
                    // The stored unit defaults to 1 and is cast straight to TimeUnit; the
                    // temperature is converted to it and joined with a separator and the unit's
                    // name.
                    TimeUnit unit = (TimeUnit)CSettingsHelper.GetIntSetting(EncodedStrings.GetStringAt1226(), 1);
                    string periodText = string.Concat(TimeUnitHelper.Convert(unit, GlobalStats.HighestTemperature), EncodedStrings.GetStringAt566(), TimeUnitHelper.GetName(unit));
                    trayIcon.SetText(string.Format(
                        EncodedStrings.GetStringAt464(),
                        periodText,
                        GlobalStats.LowestHealth,
                        GlobalStats.LowestLife,
                        Microsoft.VisualBasic.Strings.Format(cpuMonitor.CpuLoad, EncodedStrings.GetStringAt2434())));
                }
                else if (CSettingsHelper.GetBoolSetting(EncodedStrings.GetStringAt2300(), true))
                {
                    trayIcon.SetText(string.Format(
                        EncodedStrings.GetStringAt1742(),
                        AppInfo.StatusText,
                        Microsoft.VisualBasic.Strings.Format(cpuMonitor.CpuLoad, EncodedStrings.GetStringAt2434())));
                }
                else
                {
                    trayIcon.SetText(AppInfo.StatusText);
                }
            }
            catch (Exception exception)
            {
                Logger.HandleException(exception, true);
            }
        }

        void CreateProgressForm()
        {
            // Starts as an empty array, so the window gets a list even without a process monitor.
            ProcessInfo[] processes = new ProcessInfo[0];
            if (processMonitor != null)
            {
                processes = processMonitor.GetProcesses();
            }

            progressForm = new EventHub(processes);
            // The first show and close happen far off screen and out of view; the size the window
            // reports afterwards is then used for centring.
            progressForm.Location = new Point(-1000000, -1000000);
            // Manual, or the first show puts the form at the default place; ShowInTaskbar is left
            // alone, as under Mono a change makes a new, mapped but never painted window.
            progressForm.StartPosition = FormStartPosition.Manual;
            progressForm.ShowForm();
            progressForm.Close();

            Rectangle workingArea = Screen.PrimaryScreen.WorkingArea;
            // Centres in the primary working area; for example, a 1920 by 1040 area and a 600 by
            // 400 form give left 660 and top 320.
            int left = (workingArea.Width - progressForm.Width) / 2;
            int top = (Screen.PrimaryScreen.WorkingArea.Height - progressForm.Height) / 2;
            progressForm.Location = new Point(left, top);

            // This is the first-run setting that Program also reads for autorun; clearing it
            // before the show means the window is shown on the first run only.
            if (CSettingsHelper.GetBoolSetting(EncodedStrings.GetStringAt646(), true))
            {
                CSettingsHelper.SetSetting(EncodedStrings.GetStringAt646(), false.ToString());
                progressForm.ShowForm();
            }
        }

        static ContextMenuStrip CreateSystemTrayContextMenu()
        {
            ContextMenuStrip systemTrayContextMenu = new ContextMenuStrip();
            // The details toggle comes first, followed by the shared items from EventHub.
            systemTrayContextMenu.Items.Add(new ToolStripMenuItem(EncodedStrings.GetStringAt1630(), null, new EventHandler(DisableDetailsMenuItem_Click)));
            systemTrayContextMenu.Items.AddRange(EventHub.GetMenuItems());
            return systemTrayContextMenu;
        }

        static void DisableDetailsMenuItem_Click(object sender, EventArgs e)
        {
            // Turns off the details setting that TrayIcon_MouseMove reads, then posts
            // SettingsChanged so scheduler subscribers learn of it.
            CSettingsHelper.SetSetting(EncodedStrings.GetStringAt2300(), false.ToString());
            TaskScheduler.GetInstance().Post(new TaskNotice(TaskState.SettingsChanged));
        }

        void ProcessMonitor_Refreshed(object sender, EventArgs e)
        {
            if (progressForm != null)
            {
                // The list is stored even before the window has a handle; the redraw goes through
                // Invoke, which needs a created handle and waits until RefreshList has run on the
                // window's thread.
                progressForm.Processes = processMonitor.GetProcesses();
                if (progressForm.IsHandleCreated)
                {
                    progressForm.Invoke(new MethodInvoker(progressForm.RefreshList));
                }
            }
        }

        public void OnTaskCompleted(TaskNotice notice)
        {
            // One result drives both the busy state and blinking, so they turn on and off
            // together.
            bool result = notice.Result;
            trayIcon.SetBusy(result);
            trayIcon.SetBlinking(result);
        }
    }
}
