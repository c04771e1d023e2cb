/*
 * A form whose only setup is a component container, font-based scaling and a title from
 * EncodedStrings.
 */
using System.Windows.Forms;
using App.Maintenance;

namespace App.Host
{
    public class MainForm : Form
    {
        private System.ComponentModel.IContainer components;

        public MainForm()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            // The component container is disposed only on an explicit dispose, before the base
            // form's own cleanup.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            // 
            // MainForm
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Text = EncodedStrings.GetStringAt770();
        }
    }
}
