/*
 * Shortcut item labelled Turn Off Computer, returning a fixed display name and an empty
 * description.
 */
namespace Desktop
{
    public class CreateShutdown : Shortcuts.CreateShortcutItem
    {
        public virtual string Name
        {
            get { return "Turn Off Computer"; }
        }

        public virtual string Description
        {
            get { return string.Empty; }
        }
    }
}
