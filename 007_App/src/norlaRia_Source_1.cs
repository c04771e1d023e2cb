/*
 * Shows a caption and a vertical column of radio buttons built from an ISelectionSource, and
 * writes each button's checked state back into its DefragOption. SetSource drops any previous
 * buttons and builds new ones from the source's Options(), and the change handler refreshes every
 * button's text after each toggle. DefragModeCatalog is one such source: it holds nine defrag
 * modes in a fixed order and hands out the same array each time. Because of that, selection
 * changes made through the panel stay on the catalog's option objects.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

/// <summary>
/// Builds the buttons in code rather than in the designer, so the designer only lays out the
/// caption label.
/// </summary>
public sealed class OptionSelectPanel : UserControl, IOptionSelectView
{
        public OptionSelectPanel()
        {
                InitializeComponent();

                DoubleBuffered = true;

                SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.DoubleBuffer, true);

                // The list is created before Inject runs, because SetSource can run later and
                // iterates it.
                radioButtons = new List<OptionRadioButton>();

                ControlInitializer.Inject(this);
        }

        /// <summary>
        /// Passing null clears the buttons and leaves a blank caption, and the panel stays empty.
        /// Any exception is reported through SetUserError and is not rethrown.
        /// </summary>
        public void SetSource(ISelectionSource selectionSource)
        {
                try
                {
                        captionLabel.Text = null;

                        source = selectionSource;
                        // Buttons from an earlier source are unhooked and removed from Controls
                        // before the list is cleared.
                        foreach (OptionRadioButton oldButton in radioButtons)
                        {
                                oldButton.CheckedChanged -= exRadioButton_CheckedChanged;
                                Controls.Remove(oldButton);
                                oldButton.Dispose();
                        }
                        radioButtons.Clear();

                        if (source == null)
                        {
                                return;
                        }

                        // The panel is disabled, but still filled, when ObjectHelper.IsInjected
                        // reports the source as injected.
                        Enabled = !ObjectHelper.IsInjected(source);

                        captionLabel.Text = source.Description();

                        DefragOption[] options = source.Options();
                        foreach (DefragOption option in options)
                        {
                                OptionRadioButton exRadioButton = new OptionRadioButton();
                                exRadioButton.Initialize(option);
                                exRadioButton.CheckedChanged += new EventHandler(exRadioButton_CheckedChanged);
                                radioButtons.Add(exRadioButton);
                                exRadioButton.AutoSize = true;
                        }

                        // Button texts must be set before layout, because the buttons are AutoSize
                        // and their Height feeds the vertical spacing in AddRadioButton.
                        selectedOption = DisplayTheComponent();
                        AddRadioButton(radioButtons.ToArray());
                }
                catch (Exception ex)
                {
                        ex.SetUserError();
                }
        }

        /// <summary>
        /// Assumes the sender's Tag holds the DefragOption it was initialised with. Whether the
        /// button was checked or unchecked is written straight to that option.
        /// </summary>
        private void exRadioButton_CheckedChanged(object sender, EventArgs e)
        {
                try
                {
                        isChanged = true;
                        ((DefragOption)((Control)sender).Tag).SetSelectedVal(((OptionRadioButton)sender).Checked);

                        // Every caption and validity flag is re-read, because changing one option
                        // can affect how the others present themselves.
                        DisplayTheComponent();
                }
                catch (Exception ex)
                {
                        ex.SetUserError();
                }
        }

        /// <summary>
        /// Stacks buttons at x = 10, starting at y = 20 below the caption, with a 10-pixel gap.
        /// With heights of 17 the buttons land at y = 20, 47 and 74.
        /// </summary>
        private void AddRadioButton(OptionRadioButton[] radioButtons)
        {
                int y = 20;

                foreach (var radioButton in radioButtons)
                {
                        radioButton.Location = new Point(10, y);
                        y += radioButton.Height + 10;
                }

                this.Controls.AddRange(radioButtons);
        }


        /// <summary>
        /// Returns the last option in list order whose IsValid() is true, or null if none is. An
        /// exception from IsValid counts as not valid, and the caption is still refreshed.
        /// </summary>
        private DefragOption DisplayTheComponent()
        {
                DefragOption localActiveOption = null;
                foreach (var radioButton in radioButtons)
                {
                        var component = radioButton.Component();

                        bool isValid = false;

                        try
                        {
                                isValid = component.IsValid();
                        }
                        catch (Exception ex)
                        {
                                ex.Ignore();
                        }

                        radioButton.Text = component.Caption();
                        if (isValid)
                        {
                                localActiveOption = component;
                        }
                }

                return localActiveOption;
        }

        /// <summary>
        /// The radio buttons sit in Controls, so base.Dispose disposes them along with the label.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
                if (disposing && (components != null))
                {
                        components.Dispose();
                }

                base.Dispose(disposing);
        }



        #region Component Designer generated code
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private IContainer components = null;

        private void InitializeComponent()
        {
                captionLabel = new Label();
                this.SuspendLayout();
                captionLabel.AutoSize = true;
                captionLabel.Location = new Point(-3, 0);
                captionLabel.Name = "label1";
                captionLabel.Size = new Size(35, 13);
                captionLabel.TabIndex = 3;
                captionLabel.Text = "label1";
                this.AutoScaleDimensions = new SizeF(6F, 13F);
                this.AutoScaleMode = AutoScaleMode.Font;
                this.Controls.Add(captionLabel);
                this.DoubleBuffered = true;
                this.Name = "SelectComponent";
                this.Size = new Size(342, 264);
                this.ResumeLayout(false);
                this.PerformLayout();
        }

        private Label captionLabel;
        #endregion

        private ISelectionSource source;
        private DefragOption selectedOption;
        /// <summary>
        /// Set on the first user toggle and never reset by SetSource.
        /// </summary>
        private bool isChanged;
        private List<OptionRadioButton> radioButtons;
}

internal class DefragModeCatalog : ISelectionSource
{
        public DefragModeCatalog()
        {
                // Array order is display order. Each key carries the mode's position as its
                // numeric suffix, from 0 to 8.
                defragModes = new DefragOption[] 
			{ 
				new DefragModeOption("fixup, do not optimize", "defragmode0", false),
				new DefragModeOption("fixup, and fast optimization", "defragmode1", true),
				new DefragModeOption("force together", "defragmode2", false),
				new DefragModeOption("move to end of disk", "defragmode3", false),
				new DefragModeOption("sort files by name", "defragmode4", false),
				new DefragModeOption("sort files by size (smallest first)", "defragmode5", false),
				new DefragModeOption("sort files by last access (newest first)", "defragmode6", false),
				new DefragModeOption("sort files by last change (oldest first)", "defragmode7", false),
				new DefragModeOption("sort files by creation time (oldest first)", "defragmode8", false),
			};
        }

        public string Title()
        {
                return "Select defragmetation type";
        }

        /// <summary>
        /// The panel caption reuses Title() through this explicit interface member.
        /// </summary>
        string ISelectionSource.Description()
        {
                return Title();
        }

        /// <summary>
        /// Returns the field itself rather than a copy.
        /// </summary>
        public DefragOption[] Options()
        {
                return defragModes;
        }

        private DefragOption[] defragModes;
}
