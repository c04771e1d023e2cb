/*
 * Defines two tooltip entries on StringEntryBase, each with a Text that reads one ResourceLookup
 * member and an empty Fallback.
 */
namespace App.Localization.Tooltips
{
    public class Tooltip01 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ф();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// У is distinct from the у that Label34 uses; Ф likewise differs from the ф in Label33.
    /// </summary>
    public class Tooltip02 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.У();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }
}
