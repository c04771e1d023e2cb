/*
 * Shortcut item labelled System Properties, returning a fixed display name and an empty
 * description.
 */
namespace Desktop
{
    public class CreateSystemProperties : Shortcuts.CreateShortcutItem
    {
        public virtual string Name
        {
            get { return "System Properties"; }
        }

        public virtual string Description
        {
            get { return string.Empty; }
        }
    }
}
