/*
 * Defines six menu entries, Menu02 to Menu07, each reading its text from one ResourceLookup member
 * through Text and returning string.Empty from Fallback. Menu03 is the one derived from
 * StringEntryExtBase; the others use StringEntryBase.
 */
namespace App.Localization.Menus
{
    public class Menu02 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exw();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Its base type is its only difference from the other menus here; the Text and Fallback pair
    /// keeps the same shape.
    /// </summary>
    public class Menu03 : __n5feceb66ffc86f38d952786c.StringEntryExtBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exv();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Menu04 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exu();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Menu05 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ext();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Menu06 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exs();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Unlike Menu01, which has a lookup-backed fallback, every menu in this file falls back to an
    /// empty string.
    /// </summary>
    public class Menu07 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exr();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }
}
