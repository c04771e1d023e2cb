extern alias r007;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using HDDObserver.Implementation.DF;
using Xunit;

public class DriveScanPageTests
{
    // As Program.Main does before it makes the main window: the data folder exists.
    static DriveScanPageTests() { System.IO.Directory.CreateDirectory(AppInfo.t); }

    // Page f3 (group 5, page 2, behind the lock), built and shown as MainForm shows a page: it lists the drives, and a
    // ticked folder-backed drive is scanned through the disk engine to its result row.
    [Fact]
    public void DriveScanPageListsTheDrivesAndScansATickedOneThroughTheEngine()
    {
        var root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(root);
        File.WriteAllBytes(Path.Combine(root, "a.bin"), new byte[1000]);
        using (var form = new MainForm(new SplashForm()))
        using (var host = new Form())
        {
            var groups = ((r007::ItemStackPanel)typeof(MainForm).GetField("navigationTree", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form)).GetItems().Cast<r007::LinkSelectorPanel>();
            var entry = groups.ElementAt(4).GetItems()[1];
            Assert.True(entry.IsVisible); // locked
            var view = entry.Result;
            view.Dock = DockStyle.Fill;
            host.Controls.Add(view);
            host.Show();
            Application.DoEvents();
            var page = view.GetItems().OfType<r007::SyncForm>().Single();
            var flags = BindingFlags.NonPublic | BindingFlags.Instance;
            var boxes = (r007::SettingCheckBox[])typeof(r007::SyncForm).GetField("mCheckboxes", flags).GetValue(page);
            Assert.Equal(r007::DriveEntry.GetDrives().Select(d => d.Name), ((r007::DriveEntry[])typeof(r007::SyncForm).GetField("mDrives", flags).GetValue(page)).Select(d => d.Name));
            Assert.NotEmpty(boxes);
            Assert.Equal(r007::DriveEntry.GetDrives().Length, boxes.Length);

            typeof(r007::SyncForm).GetField("mDrives", flags).SetValue(page, new[] { new r007::DriveEntry(root, "", 1000, "") });
            typeof(r007::SyncForm).GetMethod("InitDriveCheckboxes", flags).Invoke(page, null);
            ((r007::SettingCheckBox[])typeof(r007::SyncForm).GetField("mCheckboxes", flags).GetValue(page))[0].Checked = true;
            var done = new ManualResetEvent(false);
            System.EventHandler finished = (s, e) => done.Set();
            ScanEngine.GetInstance().AddFinished(finished);
            ((NorlaRia.Interfaces.IRunable)page).StartRun();
            Assert.True(done.WaitOne(20000));
            ScanEngine.GetInstance().RemoveFinished(finished);
            Directory.Delete(root, true);
            Assert.Equal(7, ScanEngine.GetInstance().GetProgress().GetStage());
            Assert.Contains(page.Controls.OfType<r007::Presets.ScanLogView>().Single().Items.Cast<string>(), i => i.StartsWith(root));
            Assert.True(page.Controls.OfType<LinkLabel>().Single().Enabled);
        }
    }
}
