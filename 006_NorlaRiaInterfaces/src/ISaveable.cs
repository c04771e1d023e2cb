namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for objects that can be saved to preference files or registry.
    /// </summary>
    public interface ISaveable
    {
        /// <summary>
        /// Save value to preference file or registry.
        /// </summary>
        void Save();

    }
}
