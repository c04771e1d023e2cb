/*
 * Checks the activation state on a schedule and prompts for activation while the program is not
 * activated. While not expired and in notify mode, it posts an info notification showing the
 * remaining days, whose action starts activation. Otherwise it shows the main form and asks a
 * question, and activates on Yes. A state-change handler removes the notification once activation
 * is reported.
 */
using System;
using System.Windows.Forms;
using App.Scheduling;

namespace App.Maintenance
{
    class ExportReportTask : IScheduledTask
    {
        public ExportReportTask()
        {
            // Subscribing in the constructor lets the reminder disappear as soon as activation is
            // reported, even between runs.
            AppState.AddStateChangedHandler(new EventHandler(AppState_StateChanged));
        }

        void AppState_StateChanged(object sender, EventArgs e)
        {
            if (AppState.IsActivated())
            {
                Notifier.Remove(EncodedStrings.GetStringAt2192());
            }
        }

        public string Name
        {
            get
            {
                return EncodedStrings.GetStringAt1680();
            }
        }

        public double Interval
        {
            get
            {
                return 3600; // One hour
            }
        }

        public void ExecuteTask()
        {
            // Refreshed before every check, so a change since the last run is seen.
            AppState.Refresh();
            if (AppState.IsActivated())
            {
                return;
            }

            if (!AppState.IsExpired() && AppState.Mode == ActivationMode.Notify)
            {
                // This key matches the one removed by AppState_StateChanged, and the
                // notification's action runs activation.
                Notifier.Show(new Notification(
                    EncodedStrings.GetStringAt2192(),
                    NotificationKind.Info,
                    EncodedStrings.GetStringAt1376(),
                    string.Concat(EncodedStrings.GetStringAt1258(), AppState.GetRemainingDays(), EncodedStrings.GetStringAt780()),
                    EncodedStrings.GetStringAt10(),
                    new MethodInvoker(ShowAboutDialog),
                    false));
                return;
            }

            // The main form is shown as owner of the question; it is hidden again unless the user
            // answers Yes and the activation is accepted.
            EventHub.ShowMainForm();

            // Activate runs only after a Yes, and its result decides whether the main form stays
            // visible.
            if (Logger.AskQuestion(EncodedStrings.GetStringAt3330(), EventHub.GetMainForm()) == DialogResult.Yes
                && Activate())
            {
                return;
            }

            EventHub.HideMainForm();
        }

        void ShowAboutDialog()
        {
            Activate();
        }

        /// <summary>
        /// The program's activation (007's licence entry, SessionState2.a()); true once a key is accepted.
        /// </summary>
        static bool Activate()
        {
            global::SessionState2.a();
            return AppState.IsActivated();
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
    }
}
