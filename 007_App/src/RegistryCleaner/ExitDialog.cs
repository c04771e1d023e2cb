using System;
using System.Windows.Forms;

namespace RegistryCleaner
{
    public partial class ExitDialog : DialogBase
    {
        private void CancelLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            base.DialogResult = DialogResult.Cancel;
            base.Close();
        }

        /// <summary>
        /// Closing the dialog any other way counts as cancel, since a modal form closed by the user returns Cancel.
        /// </summary>
        private void ExitDialog_Load(object sender, EventArgs e)
        {
            base.DialogResult = DialogResult.None;
        }

        private void ExitLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            base.DialogResult = DialogResult.OK;
            // Application.Exit closes every form, so the OK result only matters to code that runs
            // after ShowDialog returns.
            Application.Exit();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
