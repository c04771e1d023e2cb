namespace SystemTools
{
    /// <summary>
    /// Provides a shortcut to 'Task Manager'.
    /// </summary>
    public class TaskManager : TweakBase
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The display name comes from the localized string table, so renaming this class does
            // not change what users see; only editing NorlaRiaLocals.SystemTools.TaskManager does.
            get { return NorlaRiaLocals.SystemTools.TaskManager; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Always returns an empty string rather than null, so callers can show or measure the
            // description without a null check.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Provides a shortcut to 'Task Scheduler'.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible]
    public class TaskScheduler : TweakBase
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The name is looked up on every read, so it follows whatever culture NorlaRiaLocals is
            // set to at that moment.
            get { return NorlaRiaLocals.SystemTools.TaskScheduler; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty and never null; the same holds for every tweak in these files.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Provides a shortcut to 'User and Password Backup'.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible]
    public class UserAndPasswordBackup : TweakBase
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This reads a separate entry from WindowsBackup below, so the two shortcuts can carry
            // different localized names.
            get { return NorlaRiaLocals.SystemTools.UserAndPasswordBackup; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Provides a shortcut to 'Windows Backup'.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible]
    public class WindowsBackup : TweakBase
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key matches the class name; keep the two in step when adding or
            // renaming tweaks.
            get { return NorlaRiaLocals.SystemTools.WindowsBackup; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            get { return string.Empty; }
        }
        #endregion
    }
}
