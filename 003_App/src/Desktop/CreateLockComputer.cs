/*
 * Defines five ShortcutTweak subclasses titled Lock Computer, Log Off Computer, Restart Computer,
 * Turn Off Computer and System Properties. Each class overrides only Title, with a fixed string,
 * and Description, with string.Empty, so all other behaviour comes from the base class.
 */
using NorlaRia.Interfaces;

namespace Desktop
{
    public class CreateLockComputer: ShortcutTweak
    {
        public override string Title
        {
            get { return "Lock Computer"; }
        }

        /// <summary>
        /// Each of the five classes overrides Description the same way, so only Title tells them
        /// apart.
        /// </summary>
        public override string Description
        {
            get { return string.Empty; }
        }

    }


    public class CreateLogOff: ShortcutTweak
    {
        public override string Title
        {
            get { return "Log Off Computer"; }
        }

        public override string Description
        {
            get { return string.Empty; }
        }

    }

    public class CreateRestart: ShortcutTweak
    {
        public override string Title
        {
            get { return "Restart Computer"; }
        }

        public override string Description
        {
            get { return string.Empty; }
        }
    }

    /// <summary>
    /// The title says Turn Off Computer while the class name says Shutdown; anything reading Title
    /// sees only this string.
    /// </summary>
    public class CreateShutdown: ShortcutTweak
    {
        public override string Title
        {
            get { return "Turn Off Computer"; }
        }

        public override string Description
        {
            get { return string.Empty; }
        }

    }

    public class CreateSystemProperties: ShortcutTweak
    {
        public override string Title
        {
            get { return "System Properties"; }
        }

        public override string Description
        {
            get { return string.Empty; }
        }

    }
}
