extern alias r007;
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

// 003's one-shot launchers, clicked on the catalog's pages (group 3: the admin tools and the recent-list cleaners).
public class LauncherTests
{
    // As Program.Main does before it makes the main window: the data folder exists.
    static LauncherTests() { System.IO.Directory.CreateDirectory(AppInfo.t); }

    const string RunMRU = @"Software\Microsoft\Windows\CurrentVersion\Explorer\RunMRU";
    const string TypedURLs = @"Software\Microsoft\Internet Explorer\TypedURLs";

    // Clicks the page's link for the launcher of type T as a user would and returns the error boxes it showed.
    static string[] Click<T>(int page)
    {
        var boxes = new System.Collections.Generic.List<string>();
        using (var form = new MainForm(new SplashForm()))
        {
            form.Show();
            var group = ((r007::ItemStackPanel)typeof(MainForm).GetField("navigationTree", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form)).GetItems().Cast<r007::LinkSelectorPanel>().ToArray()[2];
            var item = group.GetItems()[page];
            group.SelectItem(item);
            Application.DoEvents();
            var link = item.Result.GetItems().SelectMany(p => p.Controls.OfType<r007::IconLinkLabel>()).Single(l => l.LinkAction is T);
            var timer = new Timer { Interval = 50, Enabled = true };
            timer.Tick += (s, e) => { foreach (var f in Application.OpenForms.OfType<NorlaRia.Base.MessageForm>().ToArray()) { boxes.Add(f.Text); f.Close(); } };
            typeof(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(link, new object[] { new LinkLabelLinkClickedEventArgs(link.Links[0]) });
            timer.Dispose();
        }
        return boxes.ToArray();
    }

    [Fact]
    public void CleaningTheRunMenuClearsItsListAndLeavesOthers()
    {
        using (var key = Registry.CurrentUser.CreateSubKey(RunMRU)) { key.SetValue("a", @"notepad\1"); key.SetValue("MRUList", "a"); }
        using (var key = Registry.CurrentUser.CreateSubKey(TypedURLs)) key.SetValue("url1", "http://localhost/");

        Assert.Empty(Click<RecentCleaner.CleanRunMenuItems>(3));

        using (var key = Registry.CurrentUser.OpenSubKey(RunMRU)) Assert.Empty(key.GetValueNames());
        using (var key = Registry.CurrentUser.OpenSubKey(TypedURLs)) Assert.Equal("http://localhost/", key.GetValue("url1"));
        Registry.CurrentUser.DeleteSubKeyTree(TypedURLs);
    }

    [Fact]
    public void CleaningTheTemporaryFoldersDeletesWhatIsInThem()
    {
        string temp = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(Path.Combine(temp, "sub"));
        File.WriteAllText(Path.Combine(temp, "a.tmp"), "x");
        File.WriteAllText(Path.Combine(temp, "sub", "b.tmp"), "x");
        string[] variables = { "TEMP", "TMP", "windir" };
        var before = variables.Select(Environment.GetEnvironmentVariable).ToArray();
        try
        {
            Environment.SetEnvironmentVariable("TEMP", temp);
            Environment.SetEnvironmentVariable("TMP", temp);
            Environment.SetEnvironmentVariable("windir", null);
            Assert.Empty(Click<RecentCleaner.CleanTempFileMenu>(3));
            Assert.Empty(Directory.GetFileSystemEntries(temp));
        }
        finally
        {
            for (int i = 0; i < variables.Length; i++) Environment.SetEnvironmentVariable(variables[i], before[i]);
            Directory.Delete(temp, true);
        }
    }

    [Fact]
    public void StartingTaskManagerThatIsNotHereShowsTheErrorBox()
    {
        Assert.Equal(new[] { "Error" }, Click<SystemTools.TaskManager>(2));
    }
}
