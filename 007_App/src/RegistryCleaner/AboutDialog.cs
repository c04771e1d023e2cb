/*
 * Two DialogBase forms: the about dialog closes from one link and passes
 * ResourceStrings.WebsiteUrl to Process.Start from another, and both release their component
 * container on disposal.
 */
using System.Diagnostics;
using System.Windows.Forms;

namespace RegistryCleaner
{
    public partial class AboutDialog : DialogBase
    {
        protected override void Dispose(bool disposing)
        {
            // The container is released only on an explicit Dispose, not from a finalizer, and
            // only if it was created.
            if (disposing && this.components != null)
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void CloseLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            base.Close();
        }

        private void WebsiteLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            Process.Start(ResourceStrings.WebsiteUrl());
        }
    }

    public partial class ReportDialog : DialogBase
    {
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
