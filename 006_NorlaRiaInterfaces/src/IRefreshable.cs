namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for classes with value that could be refreshed from preferences 
    /// file or the registry.
    /// </summary>
    public interface IRefreshable
    {
        /// <summary>
        /// Method that refreshes value of a tweak from preferences file or registry.
        /// </summary>
        void RefreshValue();

    }
}
