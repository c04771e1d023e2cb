using System.Windows.Forms;
using HDDObserver.Implementation.DF;

namespace App
{
    /// <summary>The drives with their free space, scan progress and bad sectors.</summary>
    public class DriveDetailsForm : Form
    {
        public DriveDetailsForm()
        {
            Text = AppInfo.StatusText;
            ListView list = new ListView();
            list.Dock = DockStyle.Fill;
            list.View = View.Details;
            list.Columns.Add("Drive", 100);
            list.Columns.Add("Free %", 80);
            list.Columns.Add("Bad sectors", 100);
            foreach (DriveInfoEntry drive in DriveInfoEntry.GetAll())
            {
                list.Items.Add(new ListViewItem(new string[] { drive.GetName(), drive.__n710a07506a1d869d3d9515cd().ToString(), drive.GetBadSectorCount().ToString() }));
            }
            Controls.Add(list);
        }
    }

    /// <summary>The program's own setting: starting with Windows.</summary>
    public class SettingsForm : Form
    {
        public SettingsForm()
        {
            Text = AppInfo.StatusText;
            CheckBox autoRun = new CheckBox();
            autoRun.Text = "Start with Windows";
            autoRun.AutoSize = true;
            autoRun.Checked = RegistryManager.IsAutoRun();
            autoRun.CheckedChanged += delegate { RegistryManager.SetAutoRun(autoRun.Checked); };
            Controls.Add(autoRun);
        }
    }
}
