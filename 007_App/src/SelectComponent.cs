/*
 * Shows a prompt label above one ModeCheckBox per mode of an IModeSource, stacked vertically.
 * SetSource tears down the previous boxes, builds new ones from the source's Possible array and
 * lays them out. Each box's CheckedChanged pushes its state into the DefragMode held in its Tag,
 * then GetSelected rereads every mode and refreshes each box's text. The choices list is the state
 * these methods share.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

/// <summary>
/// Represents control with choice UI element.
/// </summary>
public sealed class SelectComponent : UserControl, ISelectionView
{
    private System.ComponentModel.IContainer components = null;
    private Label label;
    private List<ModeCheckBox> choices;
    private IModeSource Component;
    private DefragMode selected;
    private bool needChoice;

    public SelectComponent()
    {
        this.InitializeComponent();
        this.DoubleBuffered = true;
        SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.DoubleBuffer, true);
        choices = new List<ModeCheckBox>();
        ViewBinder.a(this);
    }

    public void SetSource(IModeSource component)
    {

        try
        {
            // The label is cleared first, so a null source leaves it empty.
            this.label.Text = null;
            Component = component;
            // Old check boxes are unwired, removed from Controls and disposed before new ones
            // are built.
            foreach (var old in choices)
            {
                old.CheckedChanged -= Choice_CheckedChanged;
                this.Controls.Remove(old);
                old.Dispose();
            }
            choices.Clear();
            if (Component is null)
            {
                return;
            }
            this.Enabled = !ObjectHelper.a(Component);
            this.label.Text = Component.Description;
            var items = Component.Possible;
            for (int i = 0; i < items.Length; i++)
            {
                var item = items[i];
                var choice = new ModeCheckBox();
                choice.a(item);
                choice.CheckedChanged += Choice_CheckedChanged;
                choices.Add(choice);
                choice.AutoSize = true;
            }

            // Holds the last checked mode in list order, or default(DefragMode) when none is
            // checked.
            selected = GetSelected();
            AddArrayRange(choices.ToArray());
        }
        catch (Exception ex)
        {
            ErrorLog.b(ex);
        }
    }

    void Choice_CheckedChanged(object sender, EventArgs e)
    {
        try
        {
            needChoice = true;
            ((DefragMode)((Control)sender).Tag).a(((ModeCheckBox)sender).Checked);
            // Called for its side effect of refreshing every box's Text; the result is discarded
            // here.
            GetSelected();
        }
        catch (Exception ex)
        {
            ErrorLog.b(ex);
        }
    }
    private void AddArrayRange(ModeCheckBox[] arr)
    {
        // The first box starts at y = 20, below the label, and each later box sits 10 px under the
        // one above it; with 17 px boxes, y runs 20, 47, 74.
        int y = 20;
        foreach (var item in arr)
        {
            item.Location = new System.Drawing.Point(10, y);
            y += item.Height + 10;
        }
        this.Controls.AddRange(arr);
    }

    private DefragMode GetSelected()
    {
        var result = default(DefragMode);
        foreach (var c in choices)
        {
            var choice = c.e();
            var isChecked = false;
            // If reading a mode's state throws, it is logged and the mode counts as unchecked, and
            // the loop still updates that box's text.
            try
            {
                isChecked = choice.c();
            }
            catch (Exception ex)
            {
                ErrorLog.c(ex);
            }
            c.Text = choice.a();
            if (!isChecked)
            {
                continue;
            }
            // A later checked entry overwrites an earlier one, so the last checked entry wins.
            result = choice;
        }
        return result;
    }
    protected override void Dispose(bool disposing)
    {
        if (components != null)
        {
            if (disposing)
            {
                components.Dispose();
            }

        }
        base.Dispose(disposing);
    }
    void InitializeComponent()
    {
        this.label = new System.Windows.Forms.Label();
        this.SuspendLayout();
        this.label.AutoSize = true;
        this.label.Location = new System.Drawing.Point(-3, 0);
        this.label.Name = "label1";
        this.label.Size = new System.Drawing.Size(35, 13);
        this.label.TabIndex = 3;
        this.label.Text = "label1";
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;

        this.Controls.Add(this.label);
        this.DoubleBuffered = true;
        this.Name = "SelectComponent";
        this.Size = new System.Drawing.Size(342, 264);
        this.ResumeLayout(false);
        this.PerformLayout();

    }
}
