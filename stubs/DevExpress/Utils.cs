// Stand-in for DevExpress (Utils, LookAndFeel, Skins): appearance and look-and-feel settings kept as plain properties.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { Default, True, False }

    public class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBorderColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public class AppearanceObject
    {
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color ForeColor { get; set; }
        public Color BorderColor { get; set; }
        public Font Font { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();

        internal Color Back(Color fallback) { return Options.UseBackColor && !BackColor.IsEmpty ? BackColor : fallback; }
        internal Color Fore(Color fallback) { return Options.UseForeColor && !ForeColor.IsEmpty ? ForeColor : fallback; }
    }

    public class ToolTipItem
    {
        public string Text { get; set; }
        public int LeftIndent { get; set; }
    }

    public class ToolTipTitleItem : ToolTipItem { }

    public class SuperToolTip
    {
        public List<ToolTipItem> Items { get; } = new List<ToolTipItem>();

        internal string ToText()
        {
            var lines = new List<string>();
            foreach (ToolTipItem item in Items)
                lines.Add(new string(' ', item.LeftIndent / 3) + item.Text);
            return string.Join("\n", lines);
        }
    }
}

namespace DevExpress.LookAndFeel
{
    public class UserLookAndFeel
    {
        public string SkinName { get; set; }
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public bool UseWindowsXPTheme { get; set; }
    }

    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }
}

namespace DevExpress.Skins
{
    public static class SkinManager
    {
        // Skinned form frames are only a setting here; forms keep their system frame.
        internal static bool formSkins;

        public static void EnableFormSkinsIfNotVista()
        {
            formSkins = System.Environment.OSVersion.Version.Major < 6;
        }
    }
}
