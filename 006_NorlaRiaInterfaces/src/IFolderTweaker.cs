namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for tweakers that change folder destination
    /// </summary>
    public interface IFolderTweaker
    {
        /// <summary>
        /// Short description of a tweaker.
        /// </summary>
        string Name { get; }

        /// <summary>
        /// Long description of a tweaker
        /// </summary>
        string Description { get; }

        /// <summary>
        /// Value of a folder of tweak
        /// </summary>
        string Value { get; set; }

    }
}
