using System;
using System.Windows.Forms;
using App.Host;
using HDDObserver.Implementation.DF;

namespace App
{
    public class ProgressEventArgs : EventArgs
    {
        public readonly string DriveName;
        public readonly int Percent;

        public ProgressEventArgs(string driveName, int percent)
        {
            DriveName = driveName;
            Percent = percent;
        }
    }

    /// <summary>
    /// The status window (the polled disks and the active notifications) and the static hub
    /// that opens the program's windows. The user's (or the code's own) close of the window only
    /// hides it; Exit closes it and ends the program.
    /// </summary>
    public class EventHub : Form
    {
        static EventHub s_StatusWindow;
        static App.Host.MainForm s_MainForm;
        static bool s_Exiting;
        static bool s_ExitChosen;

        public ProcessInfo[] Processes;
        readonly ListView m_List = new ListView();

        public EventHub(ProcessInfo[] processes)
        {
            Processes = processes;
            Text = AppInfo.StatusText;
            Size = new System.Drawing.Size(600, 300);
            m_List.Dock = DockStyle.Fill;
            m_List.View = View.Details;
            m_List.Columns.Add("Disk", 200);
            m_List.Columns.Add("Serial", 150);
            m_List.Columns.Add("Temperature", 100);
            m_List.Columns.Add("Health", 100);
            Controls.Add(m_List);
            s_StatusWindow = this;
            Application.ApplicationExit += delegate { s_Exiting = true; };
        }

        public void ShowForm()
        {
            // Filled once shown: under Mono a list changed while hidden stays unpainted when shown.
            Show();
            RefreshList();
            Activate();
        }

        public void RefreshList()
        {
            m_List.Items.Clear();
            foreach (ProcessInfo disk in Processes ?? new ProcessInfo[0])
            {
                m_List.Items.Add(new ListViewItem(new string[] { disk.GetModel(), disk.__n2f74d62c5e51079f4e0db990, disk.__na63266a0f924b8eb2b433776.ToString(), disk.__n6e0a3739682be074f93c7a26.ToString() }));
            }
            foreach (Notification notification in Notifier.GetAll())
            {
                m_List.Items.Add(new ListViewItem(new string[] { notification.Kind.ToString(), notification.Title, notification.Text }));
            }
        }

        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            if (!s_Exiting && e.CloseReason == CloseReason.UserClosing)
            {
                e.Cancel = true;
                Hide();
            }
            base.OnFormClosing(e);
        }

        public static void ShowStatusWindow()
        {
            Ui(delegate { s_StatusWindow.ShowForm(); });
        }

        public static void ShowMainForm()
        {
            Ui(delegate
            {
                if (s_MainForm == null)
                {
                    s_MainForm = new App.Host.MainForm();
                }
                s_MainForm.Show();
                s_MainForm.Activate();
            });
        }

        public static void HideMainForm()
        {
            Ui(delegate { if (s_MainForm != null) s_MainForm.Hide(); });
        }

        public static Form GetMainForm()
        {
            return s_MainForm;
        }

        /// <summary>Opens a window of the given type, as a dialog when <paramref name="modal"/> is set.</summary>
        public static void OpenForm(Type formType, bool modal)
        {
            Ui(delegate
            {
                Form form = (Form)Activator.CreateInstance(formType);
                if (modal)
                {
                    form.ShowDialog();
                    // Exit chosen while the dialog was open ended only the dialog's loop under Mono.
                    if (s_ExitChosen)
                    {
                        Application.Exit();
                    }
                }
                else
                {
                    form.Show();
                }
            });
        }

        /// <summary>Shows the status window with the named disk selected.</summary>
        public static void ShowDisk(string name)
        {
            Ui(delegate
            {
                s_StatusWindow.ShowForm();
                foreach (ListViewItem item in s_StatusWindow.m_List.Items)
                {
                    item.Selected = item.Text == name;
                }
            });
        }

        public static ToolStripItem[] GetMenuItems()
        {
            return new ToolStripItem[]
            {
                new ToolStripMenuItem("Status", null, delegate { ShowStatusWindow(); }),
                new ToolStripMenuItem("Drives", null, delegate { OpenForm(typeof(DriveDetailsForm), false); }),
                new ToolStripMenuItem("Settings", null, delegate { OpenForm(typeof(SettingsForm), true); }),
                new ToolStripMenuItem("Exit", null, delegate { s_ExitChosen = true; Application.Exit(); }),
            };
        }

        /// <summary>Passes on the surface scan's progress (percent of the drive read).</summary>
        public static void AddProgressChanged(EventHandler<ProgressEventArgs> handler)
        {
            ScanEngine.GetInstance().AddProgressChanged(delegate (object sender, ScanProgressEventArgs e)
            {
                handler(sender, new ProgressEventArgs(e.Progress.GetDriveName(), (int)(e.Progress.GetPosition() * 100 / (e.Progress.GetLength() + 1))));
            });
        }

        static void Ui(MethodInvoker action)
        {
            if (s_StatusWindow.InvokeRequired)
            {
                s_StatusWindow.Invoke(action);
            }
            else
            {
                action();
            }
        }
    }
}
