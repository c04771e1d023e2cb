// Stand-in for DevExpress XtraEditors: each editor is its plain Windows Forms counterpart.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls
{
    public class EditorButton { }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Editor settings (the editors' Properties); BeginInit/EndInit bracket the designer's assignments.</summary>
    public class RepositoryItem : ISupportInitialize
    {
        public virtual void BeginInit() { }
        public virtual void EndInit() { }
    }

    public class RepositoryItemTextEdit : RepositoryItem { }

    public class RepositoryItemTimeEdit : RepositoryItem
    {
        public List<EditorButton> Buttons { get; } = new List<EditorButton>();
    }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        private readonly CheckEdit owner;
        internal RepositoryItemCheckEdit(CheckEdit owner) { this.owner = owner; }

        public string Caption { get { return owner.Text; } set { owner.Text = value; } }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public override void EndInit()
        {
            if (Appearance.Options.UseBackColor) owner.BackColor = Appearance.BackColor;
            if (Appearance.Options.UseForeColor) owner.ForeColor = Appearance.ForeColor;
        }
    }
}

namespace DevExpress.XtraEditors
{
    public class SimpleButton : Button
    {
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }

    public class LabelControl : Label
    {
        public LabelControl() { AutoSize = true; }
    }

    public class GroupControl : GroupBox, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class TextEdit : TextBox
    {
        public RepositoryItemTextEdit Properties { get; } = new RepositoryItemTextEdit();
    }

    public class MemoEdit : TextEdit
    {
        public MemoEdit() { Multiline = true; ScrollBars = ScrollBars.Vertical; }
    }

    /// <summary>A time-of-day editor: a DateTimePicker with up/down buttons.</summary>
    public class TimeEdit : DateTimePicker
    {
        public TimeEdit() { Format = DateTimePickerFormat.Time; ShowUpDown = true; }

        public RepositoryItemTimeEdit Properties { get; } = new RepositoryItemTimeEdit();
        public DateTime Time { get { return Value; } set { Value = value; } }
        public object EditValue { get { return Value; } set { Value = Convert.ToDateTime(value); } }
    }

    /// <summary>A check box whose Properties carry the caption, colours and look-and-feel.</summary>
    public class CheckEdit : CheckBox
    {
        public CheckEdit() { Properties = new RepositoryItemCheckEdit(this); }

        public RepositoryItemCheckEdit Properties { get; }
        public object EditValue { get { return Checked; } set { Checked = Convert.ToBoolean(value); } }
    }
}
