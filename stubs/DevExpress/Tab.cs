// Stand-in for DevExpress XtraTab: a Windows Forms TabControl inside a control of its own.
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraTab
{
    public class XtraTabPage : TabPage { }

    public class TabPageChangedEventArgs : EventArgs
    {
        public TabPageChangedEventArgs(XtraTabPage prevPage, XtraTabPage page) { PrevPage = prevPage; Page = page; }
        public XtraTabPage PrevPage { get; }
        public XtraTabPage Page { get; }
    }

    public class XtraTabControl : Control, ISupportInitialize
    {
        private readonly TabControl tabs = new TabControl { Dock = DockStyle.Fill };
        private XtraTabPage current, pending;

        public XtraTabControl()
        {
            Controls.Add(tabs);
            tabs.SelectedIndexChanged += (s, e) =>
            {
                XtraTabPage prev = current;
                current = SelectedTabPage;
                SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(prev, current));
            };
        }

        public event EventHandler<TabPageChangedEventArgs> SelectedPageChanged;

        public TabControl.TabPageCollection TabPages => tabs.TabPages;

        public XtraTabPage SelectedTabPage
        {
            get { return tabs.SelectedTab as XtraTabPage; }
            set { pending = value; tabs.SelectedTab = value; }
        }

        public DefaultBoolean MultiLine
        {
            get { return tabs.Multiline ? DefaultBoolean.True : DefaultBoolean.False; }
            set { tabs.Multiline = value == DefaultBoolean.True; }
        }

        public void BeginInit() { }
        public void EndInit()
        {
            if (pending != null && tabs.TabPages.Contains(pending)) tabs.SelectedTab = pending;
            current = SelectedTabPage;
        }
    }
}
