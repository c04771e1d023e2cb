/*
 * Keeps the RegistryItem arguments as the items of an ItemCollectionBase; calling it with none
 * stores an empty array, and every group shares one resource title and description.
 */
using System.Windows.Forms;

namespace RegistryCleaner
{
    internal class ItemGroup : ItemCollectionBase
    {
        public ItemGroup(params RegistryItem[] entries)
        {
            this.items = entries;
        }

        public string Title()
        {
            return ResourceStrings.ItemGroupTitle();
        }

        public string Description()
        {
            return ResourceStrings.ItemGroupDescription();
        }
    }
}
