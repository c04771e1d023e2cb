namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for tweak with multiple choice.
    /// </summary>
    public interface ISelectTweaker
    {
        /// <summary>
        /// Name of a tweaker.
        /// </summary>
        string Name { get; }

        /// <summary>
        /// Description of a tweake.
        /// </summary>
        string Description { get; }

        /// <summary>
        /// Choice of values.
        /// </summary>
        IBooleanTweaker[] Values { get; }

    }
}
