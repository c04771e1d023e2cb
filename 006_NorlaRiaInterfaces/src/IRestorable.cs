using System.Linq;

namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for classes that can be restored from "modified" state.
    /// </summary>
    public interface IRestorable : IRefreshable
    {
        /// <summary>
        /// Has value changed since last saving or restoring?
        /// </summary>
        /// <returns>
        /// True, if value has changed since last save or restore.
        /// </returns>
        bool IsModified();

        /// <summary>
        /// Method restorest value from preferences file or registry (and discards the changes).
        /// </summary>
        void Restore();

    }
}
