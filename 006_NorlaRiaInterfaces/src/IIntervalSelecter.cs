namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for tweaker where you choose from a interval of integral values.
    /// </summary>
    public interface IIntervalSelecter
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
        /// Integral value of tweak
        /// </summary>
        int Value { get; set; }

        /// <summary>
        /// Maximum value
        /// </summary>
        int MaxVal { get; }

        /// <summary>
        /// Minimum value
        /// </summary>
        int MinVal { get; }

        /// <summary>
        /// Step
        /// </summary>
        int Step { get; }

    }
}
