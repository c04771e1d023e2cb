// Stand-in for DevExpress XtraBars: the bar manager puts its bars on the form as a menu strip,
// tool strips and a status strip, whose items raise ItemClick / CheckedChanged.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public enum BarDockStyle { None, Top, Bottom }
    [Flags] public enum BarCanDockStyle { Bottom = 8 }
    public enum BarItemPaintStyle { Standard, CaptionInMenu, CaptionGlyph }
    [Flags] public enum BarLinkUserDefines { None = 0, PaintStyle = 1 }
    public enum BarButtonStyle { Default, Check }
    public enum BarItemVisibility { Always, Never }
    public enum BarStaticItemSize { None, Spring }

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item) { Item = item; }
        public BarItem Item { get; }
    }

    /// <summary>One place of an item on a bar or in a sub-menu.</summary>
    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item) : this(BarLinkUserDefines.None, false, item, false) { }
        public LinkPersistInfo(BarItem item, bool beginGroup) : this(BarLinkUserDefines.None, beginGroup, item, false) { }
        public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, BarItemPaintStyle paintStyle)
            : this(userDefines, false, item, false) { this.paintStyle = paintStyle; }
        public LinkPersistInfo(BarLinkUserDefines userDefines, bool beginGroup, BarItem item, bool mostRecentlyUsed)
        {
            this.userDefines = userDefines;
            this.beginGroup = beginGroup;
            this.item = item;
        }

        internal readonly BarLinkUserDefines userDefines;
        internal readonly bool beginGroup;
        internal readonly BarItem item;
        internal BarItemPaintStyle paintStyle;

        internal BarItemPaintStyle Style => (userDefines & BarLinkUserDefines.PaintStyle) != 0 ? paintStyle : item.PaintStyle;

        internal static void AddViews(ToolStripItemCollection target, List<LinkPersistInfo> links, bool inMenu, bool inStatus)
        {
            foreach (LinkPersistInfo link in links)
            {
                if (link.item == null) continue;
                if (link.beginGroup && target.Count > 0) target.Add(new ToolStripSeparator());
                target.Add(link.item.CreateView(link.Style, inMenu, inStatus));
            }
        }
    }

    public abstract class BarItem
    {
        private readonly List<ToolStripItem> views = new List<ToolStripItem>();
        private string caption;
        private bool enabled = true;
        private Image glyph;
        private SuperToolTip superTip;
        private BarItemVisibility visibility;

        public event EventHandler<ItemClickEventArgs> ItemClick;

        public string Name { get; set; }
        public int Id { get; set; }
        public BarItemPaintStyle PaintStyle { get; set; }
        public string Caption { get { return caption; } set { caption = value; Sync(); } }
        public bool Enabled { get { return enabled; } set { enabled = value; Sync(); } }
        public Image Glyph { get { return glyph; } set { glyph = value; Sync(); } }
        public SuperToolTip SuperTip { get { return superTip; } set { superTip = value; Sync(); } }
        public BarItemVisibility Visibility { get { return visibility; } set { visibility = value; Sync(); } }

        internal virtual bool IsChecked => false;

        protected virtual ToolStripItem NewView(bool inMenu, bool inStatus)
        {
            return inMenu ? new ToolStripMenuItem() : (ToolStripItem)new ToolStripButton();
        }

        internal ToolStripItem CreateView(BarItemPaintStyle style, bool inMenu, bool inStatus)
        {
            ToolStripItem view = NewView(inMenu, inStatus);
            view.Click += (s, e) => OnClick();
            view.DisplayStyle = style == BarItemPaintStyle.CaptionInMenu && !inMenu && glyph != null
                ? ToolStripItemDisplayStyle.Image : ToolStripItemDisplayStyle.ImageAndText;
            views.Add(view);
            Sync();
            return view;
        }

        internal virtual void OnClick() { RaiseItemClick(); }

        protected void RaiseItemClick() { ItemClick?.Invoke(this, new ItemClickEventArgs(this)); }

        /// <summary>Shows the item's current state on every strip item made for it.</summary>
        protected void Sync()
        {
            foreach (ToolStripItem view in views)
            {
                view.Text = caption;
                view.Enabled = enabled;
                view.Image = glyph;
                view.Visible = visibility != BarItemVisibility.Never;
                view.ToolTipText = superTip?.ToText() ?? caption;
                if (view is ToolStripButton) ((ToolStripButton)view).Checked = IsChecked;
                if (view is ToolStripMenuItem) ((ToolStripMenuItem)view).Checked = IsChecked;
            }
        }
    }

    public class BarButtonItem : BarItem
    {
        private bool down;

        public BarButtonStyle ButtonStyle { get; set; }
        public bool Down { get { return down; } set { down = value; Sync(); } }

        internal override bool IsChecked => ButtonStyle == BarButtonStyle.Check && down;

        internal override void OnClick()
        {
            if (ButtonStyle == BarButtonStyle.Check) Down = !down;
            RaiseItemClick();
        }
    }

    public class BarCheckItem : BarItem
    {
        private bool down;

        /// <summary>Raised whenever Down changes, by a click or in code.</summary>
        public event EventHandler<ItemClickEventArgs> CheckedChanged;

        public bool Down
        {
            get { return down; }
            set
            {
                if (down == value) return;
                down = value;
                Sync();
                CheckedChanged?.Invoke(this, new ItemClickEventArgs(this));
            }
        }

        internal override bool IsChecked => down;

        internal override void OnClick()
        {
            Down = !down;
            RaiseItemClick();
        }
    }

    public class BarSubItem : BarItem
    {
        public List<LinkPersistInfo> LinksPersistInfo { get; } = new List<LinkPersistInfo>();

        protected override ToolStripItem NewView(bool inMenu, bool inStatus)
        {
            ToolStripDropDownItem view = inMenu ? new ToolStripMenuItem() : (ToolStripDropDownItem)new ToolStripDropDownButton();
            LinkPersistInfo.AddViews(view.DropDownItems, LinksPersistInfo, true, false);
            return view;
        }
    }

    public class BarStaticItem : BarItem
    {
        public StringAlignment TextAlignment { get; set; }
        public int Width { get; set; }
        public BarStaticItemSize AutoSize { get; set; }

        protected override ToolStripItem NewView(bool inMenu, bool inStatus)
        {
            ToolStripLabel view = inStatus ? new ToolStripStatusLabel { Spring = AutoSize == BarStaticItemSize.Spring } : new ToolStripLabel();
            view.TextAlign = TextAlignment == StringAlignment.Near ? ContentAlignment.MiddleLeft
                : TextAlignment == StringAlignment.Far ? ContentAlignment.MiddleRight : ContentAlignment.MiddleCenter;
            if (AutoSize == BarStaticItemSize.None && Width > 0) { view.AutoSize = false; view.Width = Width; }
            return view;
        }
    }

    public class BarOptions
    {
        public bool AllowQuickCustomization { get; set; } = true;
        public bool DrawDragBorder { get; set; } = true;
        public bool MultiLine { get; set; }
        public bool UseWholeRow { get; set; }
    }

    public class Bar
    {
        public string BarName { get; set; }
        public string Text { get; set; }
        public BarCanDockStyle CanDockStyle { get; set; }
        public int DockCol { get; set; }
        public int DockRow { get; set; }
        public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
        public BarOptions OptionsBar { get; } = new BarOptions();
        public List<LinkPersistInfo> LinksPersistInfo { get; } = new List<LinkPersistInfo>();
    }

    /// <summary>Marks a dock area on the form; the bars themselves are docked strips.</summary>
    public class BarDockControl : Control
    {
        public BarDockControl() { Size = Size.Empty; TabStop = false; }
    }

    public class BarAndDockingController : Component, ISupportInitialize
    {
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Builds its bars on Form when initialisation ends: MainMenu as a menu strip, StatusBar as a status strip, others as tool strips.</summary>
    public class BarManager : Component, ISupportInitialize
    {
        private bool built;

        public BarManager(IContainer container) { container?.Add(this); }

        public List<Bar> Bars { get; } = new List<Bar>();
        public List<BarItem> Items { get; } = new List<BarItem>();
        public List<BarDockControl> DockControls { get; } = new List<BarDockControl>();
        public BarAndDockingController Controller { get; set; }
        public Control Form { get; set; }
        public Bar MainMenu { get; set; }
        public Bar StatusBar { get; set; }
        public int MaxItemId { get; set; }

        public void BeginInit() { }

        public void EndInit()
        {
            if (built || Form == null) return;
            built = true;
            foreach (Bar bar in Bars)
            {
                ToolStrip strip = bar == MainMenu ? new MenuStrip() : bar == StatusBar ? new StatusStrip() : new ToolStrip();
                strip.Text = bar.Text;
                strip.Name = bar.BarName;
                strip.Dock = bar.DockStyle == BarDockStyle.Bottom ? DockStyle.Bottom : DockStyle.Top;
                if (bar.OptionsBar.MultiLine) strip.LayoutStyle = ToolStripLayoutStyle.Flow;
                strip.GripStyle = bar.OptionsBar.DrawDragBorder && !(strip is StatusStrip) ? ToolStripGripStyle.Visible : ToolStripGripStyle.Hidden;
                LinkPersistInfo.AddViews(strip.Items, bar.LinksPersistInfo, strip is MenuStrip, strip is StatusStrip);
                Form.Controls.Add(strip);
            }
        }
    }
}
