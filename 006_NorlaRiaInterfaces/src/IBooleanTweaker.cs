namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for booolean tweaks.
    /// </summary>
    public interface IBooleanTweaker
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
        /// Boolean value of tweak
        /// </summary>
        bool Value { get; set; }

    }
}
