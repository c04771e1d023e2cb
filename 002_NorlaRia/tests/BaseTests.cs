using System;
using System.IO;
using System.Windows.Forms;
using NorlaRia.Base;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace NorlaRia.Tests
{
    public class BaseTests
    {
        [Fact]
        public void ShownErrorIsWrittenToTheLog()
        {
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Path.GetTempPath(), "norlaria-" + Guid.NewGuid()));
            Directory.CreateDirectory(CONSTS.APP_DATA_DIR);
            var timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) => { timer.Stop(); foreach (Form f in Application.OpenForms) { f.Close(); break; } };
            timer.Start();
            MessageForm.ShowError("disk not ready 42");
            Assert.Contains("disk not ready 42", File.ReadAllText(CONSTS.DEBUG_FILE));
        }

        [Fact]
        public void SavedSettingReadsBack()
        {
            SettingsManager.Write("TestSetting", "17");
            Assert.Equal("17", SettingsManager.GetString("TestSetting"));
        }

        [Fact]
        public void FlatCheckBoxPaintsInEveryState()
        {
            using (var form = new Form())
            {
                var box = new FlatCheckBox { Text = "x" };
                form.Controls.Add(box);
                form.Show();
                foreach (bool enabled in new[] { true, false })
                    foreach (bool check in new[] { true, false })
                    {
                        box.Enabled = enabled;
                        box.Checked = check;
                        using (var bitmap = new System.Drawing.Bitmap(box.Width, box.Height))
                            box.DrawToBitmap(bitmap, box.ClientRectangle);
                        box.Refresh();
                    }
            }
        }

        [Fact]
        public void BaseFormOpensWithPlaceholderImages()
        {
            using (var form = new BaseForm())
            {
                form.Show();
                Assert.True(form.Visible);
                Assert.NotNull(form.Icon);
            }
        }
    }
}
