/*
 * Help form on DialogBase: its close link only closes the form, and explicit disposal releases the
 * component container when it is not null.
 */
using System.Windows.Forms;

namespace RegistryCleaner
{
    public partial class HelpDialog : DialogBase
    {
        private void CloseLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            base.Close();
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
