extern alias r007;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

// The test classes share one message loop's controls and the registry: they run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class MainFormTests
{
    // As Program.Main does before it makes the main window: the data folder exists.
    static MainFormTests() { System.IO.Directory.CreateDirectory(AppInfo.t); }

    static T Field<T>(MainForm form, string name) => (T)typeof(MainForm).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);

    static r007::LinkSelectorPanel[] Groups(MainForm form) => Field<r007::ItemStackPanel>(form, "navigationTree").GetItems().Cast<r007::LinkSelectorPanel>().ToArray();

    [Fact]
    public void CatalogGivesSevenGroupsOfThirtyPagesWithTheLicensedOnesLocked()
    {
        using (var form = new MainForm(new SplashForm()))
        {
            var pages = Groups(form).SelectMany(g => g.GetItems()).ToArray();
            Assert.Equal(7, Groups(form).Length);
            Assert.Equal(30, pages.Length);
            Assert.Equal(14, pages.Count(p => p.IsVisible));
            Assert.All(pages, p => Assert.Equal(!p.IsVisible, p.IsEnabled));
        }
    }

    [Fact]
    public void ALockedPageAskedForByItsTypeIsRefused()
    {
        using (var form = new MainForm(new SplashForm()))
        {
            var locked = Groups(form).SelectMany(g => g.GetItems()).First(p => p.IsVisible && p.ItemType != null);
            var before = Field<object>(form, "currentPage");
            bool told = false;
            var timer = new Timer { Interval = 50, Enabled = true };
            timer.Tick += (s, e) => { foreach (var f in Application.OpenForms.OfType<NorlaRia.Base.MessageForm>().ToArray()) { told = true; f.Close(); } };
            r007::ComponentRegistry.Open(locked.ItemType);
            timer.Dispose();
            Assert.True(told);
            Assert.Same(before, Field<object>(form, "currentPage"));
        }
    }

    [Fact]
    public void EveryUnlockedPageOpensAndEveryLockedOneBuildsWithNoErrorBox()
    {
        using (var form = new MainForm(new SplashForm()))
        {
            form.Show();
            var boxes = new System.Collections.Generic.List<string>();
            var timer = new Timer { Interval = 50, Enabled = true };
            timer.Tick += (s, e) => { foreach (var f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToArray()) { boxes.Add(f.GetType().Name); f.Close(); } };
            foreach (var group in Groups(form))
                foreach (var page in group.GetItems())
                    if (page.IsVisible) Assert.NotNull(page.Result);
                    else { group.SelectItem(page); Assert.Same(page, Field<object>(form, "currentPage")); }
            timer.Dispose();
            Assert.Empty(boxes);
        }
    }

    [Fact]
    public void TogglingATweakOnAPageWritesItAndReadsItBack()
    {
        using (var form = new MainForm(new SplashForm()))
        {
            var desktop = Groups(form)[5].GetItems()[1].Result;
            var box = desktop.GetItems().SelectMany(p => p.Controls.OfType<r007::SettingCheckBox>()).First();
            bool before = box.Setting.Value;
            box.Checked = !before;
            Assert.Equal(!before, box.Setting.Value);
            box.Checked = before;
            Assert.Equal(before, box.Setting.Value);
        }
    }

    [Fact]
    public void WindowHeightIsKeptBetweenTwoRuns()
    {
        using (var first = new MainForm(new SplashForm()))
        {
            first.Show();
            first.Height = 501;
            first.Close();
        }
        using (var second = new MainForm(new SplashForm()))
            Assert.Equal(501, second.Height);
    }

    static NumericUpDown TuningSize(MainForm form) => (NumericUpDown)typeof(r007::SettingsPanel).GetField("m_ipTable", BindingFlags.NonPublic | BindingFlags.Instance)
        .GetValue(Groups(form).SelectMany(g => g.GetItems()).Where(p => p.Result != null).SelectMany(p => p.Result.GetItems()).OfType<r007::SettingsPanel>().First());

    [Fact]
    public void TuningSizeIsKeptBetweenTwoRuns()
    {
        using (var first = new MainForm(new SplashForm()))
        {
            first.Show();
            TuningSize(first).Value = 1234;
            first.Close();
        }
        using (var second = new MainForm(new SplashForm()))
            Assert.Equal(1234, TuningSize(second).Value);
    }

    static void Call(MainForm form, string name) => typeof(MainForm).GetMethod(name, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form, new object[] { null, System.EventArgs.Empty });

    // Answers each exit dialog as it opens and records which ones opened.
    static Timer Answer(System.Collections.Generic.List<string> seen, DialogResult answer, MainForm form)
    {
        var timer = new Timer { Interval = 50, Enabled = true };
        timer.Tick += (s, e) => { foreach (var f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToArray()) { seen.Add(f.GetType().Name + (form.Visible ? "" : " (window hidden)")); f.DialogResult = answer; } };
        return timer;
    }

    [Fact]
    public void ClosingWithAChangedSettingAsksAndObeysAndWithNoneClosesAfterTheNotice()
    {
        var seen = new System.Collections.Generic.List<string>();
        var form = new MainForm(new SplashForm());
        form.Show();
        var box = Groups(form).SelectMany(g => g.GetItems()).Where(p => !p.IsVisible)
            .SelectMany(p => p.Result.GetItems()).SelectMany(p => p.Controls.OfType<r007::SettingCheckBox>()).First(b => b.Enabled);
        box.Checked = !box.Checked;
        using (Answer(seen, DialogResult.Cancel, form)) Call(form, "closeButton_Click");
        Assert.False(form.IsDisposed);
        form.Hide();
        using (Answer(seen, DialogResult.OK, form)) Call(form, "OnExitClick");
        Assert.True(form.IsDisposed);
        box.Checked = !box.Checked;
        form = new MainForm(new SplashForm());
        form.Show();
        using (Answer(seen, DialogResult.OK, form)) Call(form, "closeButton_Click");
        Assert.True(form.IsDisposed);
        Assert.Equal(new[] { "ConfirmDialog", "ConfirmDialog", "InfoDialog" }, seen);
    }

    [Fact]
    public void NoLockedPageCanBeUsedUnlicensedOpenedByItsGroupOrItsLink()
    {
        using (var form = new MainForm(new SplashForm()))
        {
            form.Show();
            var content = Field<Panel>(form, "contentPanel");
            System.Action shownIsUsableOnlyIfUnlocked = () => Assert.Equal(!Field<r007::ResourceEntry>(form, "currentPage").IsVisible, content.Controls[0].Enabled);
            foreach (var group in Groups(form))
            {
                if (!group.IsExpanded()) group.Expand();
                group.Collapse();
                shownIsUsableOnlyIfUnlocked();
                foreach (var page in group.GetItems()) { group.SelectItem(page); shownIsUsableOnlyIfUnlocked(); }
            }
        }
    }
}
