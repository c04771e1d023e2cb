namespace MediaPTweakers.ExplorerIntegration
{
    /// <summary>
    /// Disables MediaPlayer thumbnails, inside Windows Explorer.
    /// </summary>
    public class DisableMPThumbnails : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The Explorer integration tweaks read from their own nested NorlaRiaLocals table,
            // MediaPlayerPolicy.ExplorerIntegration.
            get { return NorlaRiaLocals.MediaPlayerPolicy.ExplorerIntegration.DisableMPThumbnails; }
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
    /// Disables thumbnails in network folders.
    /// </summary>
    public class DisableNetworkThumbnails : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Only the name differs between tweaks in this group; all behaviour comes from
            // PolicyValueRegistryTweak.
            get { return NorlaRiaLocals.MediaPlayerPolicy.ExplorerIntegration.DisableNetworkThumbnails; }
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
    /// Disables the MediaPlayer menu bar.
    /// </summary>
    public class DisableMPMenuBar : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This key is looked up under ExplorerIntegration, so its string entry must stay in
            // that table even though the summary speaks of the menu bar.
            get { return NorlaRiaLocals.MediaPlayerPolicy.ExplorerIntegration.DisableMPMenuBar; }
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
