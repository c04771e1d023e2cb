/*
 * Shortcut item labelled Restart Computer, returning a fixed display name and an empty
 * description.
 */
using System.Windows.Forms;

namespace Desktop
{
    public class CreateRestart : Shortcuts.CreateShortcutItem
    {
        public virtual string Name
        {
            get { return "Restart Computer"; }
        }

        public virtual string Description
        {
            get { return string.Empty; }
        }
    }
}
