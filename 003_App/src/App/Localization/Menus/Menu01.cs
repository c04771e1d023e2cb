/*
 * Menu entry whose Text and Fallback both come from ResourceLookup members, each looked up anew on
 * every call.
 */
namespace App.Localization.Menus
{
    public class Menu01 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exy();
        }

        public virtual string Fallback()
        {
            return App.Localization.Errors.ResourceLookup.exx();
        }
    }
}
