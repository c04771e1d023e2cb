namespace MediaPTweakers.Backups
{
    /// <summary>
    /// Disables backup/restore functionality.
    /// </summary>
    public class DisableBackupRestore : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The backup tweaks read from the nested NorlaRiaLocals.MediaPlayerPolicy.Backups table,
            // so their strings sit apart from the other media player names.
            get { return NorlaRiaLocals.MediaPlayerPolicy.Backups.DisableBackupRestore; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty and never null, like the rest of the backup group.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Hides the Backup's tab.
    /// </summary>
    public class DisableBackupTab : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The key lives under the Backups sub-table; moving this class to another namespace
            // means moving the string entry as well.
            get { return NorlaRiaLocals.MediaPlayerPolicy.Backups.DisableBackupTab; }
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
    /// Disables backup to CD/DVD drives.
    /// </summary>
    public class DisableBackupToCDDV : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key keeps the class name's exact spelling, so the two must change
            // together.
            get { return NorlaRiaLocals.MediaPlayerPolicy.Backups.DisableBackupToCDDV; }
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
    /// Disables backups to HDD drives.
    /// </summary>
    public class DisableBackupToDisks : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.Backups.DisableBackupToDisks; }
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
    /// Disables backup to network drives.
    /// </summary>
    public class DisableBackupToNetwork : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.Backups.DisableBackupToNetwork; }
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
    /// Hides the Restore tab.
    /// </summary>
    public class DisableRestoreTab : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This reads a different entry from DisableBackupTab, so the restore and backup tabs
            // are named separately.
            get { return NorlaRiaLocals.MediaPlayerPolicy.Backups.DisableRestoreTab; }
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
