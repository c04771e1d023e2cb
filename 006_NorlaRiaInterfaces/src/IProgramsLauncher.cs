namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for tweaker that takes user to launch other tweaker.
    /// </summary>
    public interface IProgramsLauncher
    {
        /// <summary>
        /// Name of a tweaker.
        /// </summary>
        string Name { get; }

        /// <summary>
        /// Launch tweaking tool.
        /// </summary>
        void Launch();

        /// <summary>
        /// Description of a tweake.
        /// </summary>
        string Description { get; }

    }
}
