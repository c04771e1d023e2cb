namespace MediaPTweakers
{
    /// <summary>
    /// Disables codec download functionality.
    /// </summary>
    public class DisableCodecDownload : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Only the display name is defined here; the registry behaviour is inherited unchanged
            // from PolicyValueRegistryTweak.
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableCodecDownload; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty for every media player policy tweak, so a UI that hides blank descriptions
            // will show none for this group.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Diables the functionality that tries to retrieve track information about CD/DVD contents.
    /// </summary>
    public class DisableDVDDataRetrieval : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The key lives under NorlaRiaLocals.MediaPlayerPolicy, the same table used by every
            // tweak in this namespace.
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableDVDDataRetrieval; }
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
    /// Diables MediaPlayer autorupdate functionality.
    /// </summary>
    public class DisableMPAutorupdate : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key keeps the class name's spelling, so a rename must change both the
            // class and the NorlaRiaLocals entry together.
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableMPAutorupdate; }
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
    /// Diables the functionality that tries to retrieve track information about music file contents.
    /// </summary>
    public class DisableMusicFileDataRetrieval : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableMusicFileDataRetrieval; }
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
    /// Diables the functionality that tries to retrieve and update information about radio presets.
    /// </summary>
    public class DisableRadioPresetRetrieval : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableRadioPresetRetrieval; }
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
    /// Disables MediaPlayer's "recent list" feature.
    /// </summary>
    public class DisableRecentList : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Nothing beyond the name and description is overridden, so this tweak behaves exactly
            // like its PolicyValueRegistryTweak base.
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableRecentList; }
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
    /// Diables the ability of running scripts that are linked together with media files (ie: subtitles).
    /// </summary>
    public class DisableScriptExec : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Name text is resolved through NorlaRiaLocals, not hard-coded, so translations need no
            // change here.
            get { return NorlaRiaLocals.MediaPlayerPolicy.DisableScriptExec; }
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
    /// Hides anchor windows.
    /// </summary>
    public class HideAnchorWindows : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.HideAnchorWindows; }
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
    /// Hides the "Network" tab.
    /// </summary>
    public class HideNetworkTab : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.HideNetworkTab; }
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
    /// Hides the "Privacy" tab.
    /// </summary>
    public class HidePrivacyTab : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.HidePrivacyTab; }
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
    /// Hides the "Security" tab.
    /// </summary>
    public class HideSecurityTab : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.MediaPlayerPolicy.HideSecurityTab; }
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
    /// Disables all screensavers when MediaPlayer is playing a media file.
    /// </summary>
    public class LeaveScreensaverEnabled : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The displayed name comes from NorlaRiaLocals.MediaPlayerPolicy.LeaveScreensaverEnabled
            // and does not depend on the summary above.
            get { return NorlaRiaLocals.MediaPlayerPolicy.LeaveScreensaverEnabled; }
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
