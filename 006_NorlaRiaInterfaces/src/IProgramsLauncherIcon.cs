using System.Drawing;

namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Interface for program launcher that takes user to an external tool 
    /// and has a icon.
    /// </summary>
    public interface IProgramsLauncherIcon : IProgramsLauncher
    {
        /// <summary>
        /// Gets an icon for a tweaking tool.
        /// </summary>
        Icon Icon { get; }

    }
}
