/*
 * Confirmation form on DialogBase whose only own code releases its component container, if
 * created, on explicit disposal.
 */
using System.Windows.Forms;

namespace RegistryCleaner
{
    public partial class ConfirmDialog : DialogBase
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
