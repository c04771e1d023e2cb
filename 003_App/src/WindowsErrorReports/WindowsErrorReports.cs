namespace WindowsErrorReports
{
    /// <summary>
    /// Automatically closes non-responding applications.
    /// </summary>
    public class AutoCloseNonRespondingApps : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Error reporting names come from NorlaRiaLocals.WindowsErrorReports; this namespace and
            // that table correspond one to one.
            get { return NorlaRiaLocals.WindowsErrorReports.AutoCloseNonRespondingApps; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty and never null, so a description column shows blank for the whole error
            // reporting group.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Disables "report error"/"send error" feature.
    /// </summary>
    public class DisableErrorReporting : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Only the label is set here; how the policy value is read or written is left entirely
            // to the base class.
            get { return NorlaRiaLocals.WindowsErrorReports.DisableErrorReporting; }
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
    /// Includes kernel errors in reports.
    /// </summary>
    public class IncludeKernelReport : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The three Include tweaks each read a distinct localized entry, so they can be
            // labelled independently.
            get { return NorlaRiaLocals.WindowsErrorReports.IncludeKernelReport; }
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
    /// Includes application errors of Microsoft in reports.
    /// </summary>
    public class IncludeMicrosoftAppReport : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.WindowsErrorReports.IncludeMicrosoftAppReport; }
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
    /// Includes Windows errors in reports.
    /// </summary>
    public class IncludeWinAppReport : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.WindowsErrorReports.IncludeWinAppReport; }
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
    /// Shows the "error reporting"/"send error" confirmation notification.
    /// </summary>
    public class ShowErrorReportingWindow : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Resolved on every read, so a change of UI culture shows up without rebuilding the
            // tweak list.
            get { return NorlaRiaLocals.WindowsErrorReports.ShowErrorReportingWindow; }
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
