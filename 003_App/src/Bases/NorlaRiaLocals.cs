// NorlaRiaLocals: the table of names that the tweaks read (the resource was missing from the repository).
// Shipped in its plainest form: one constant per caller, its text taken from that tweak class's own doc comment.
public static class NorlaRiaLocals
{
    public static class InternetExplorer
    {
        public const string DisableFavorites = "Disables 'Favorites' menu.";
        public const string DisableFileNew = "Disables 'New' item from the 'File' menu.";
        public const string DisableIEFileOpen = "Disables 'Open...' item from the 'File' menu.";
        public const string DisableIERightClick = "Disables right-click menu.";
        public const string DisableOpenInNewWindow = "Disables 'Open Link in New Window' item.";
        public const string DisableSaveAs = "Disables 'Save As...' item from the 'File' menu.";
        public const string DisableToolsIEMenu = "Disables 'Internet Options' item from 'Tools' menu.";
        public const string RemoveFeedback = "Removes 'Send Feedback' item from the 'Help' menu.";
        public const string RemoveMails = "Removes 'Mail and \"News\" items from the 'File' menu.";
        public const string RemoveNetscape = "Removes 'For Netscape Users' item from the 'Help' menu.";
        public const string RemovePrint = "Removes 'Print' and 'Print Preview' items from the 'File' menu.";
        public const string RemoveTipOfTheDay = "Removes 'Tip of the Day' item from the 'Help' menu.";
        public const string RemoveTour = "Removes 'Tour' item from the 'Help' menu.";
        public const string ResortFavorites = "Re-sorts contents of 'Favorites'.";
        public const string DisableBrowserToolbarCustomizations = "Diables toolbar customization functionality.";
        public const string DisableChangesBrowserBar = "Disables chenging installed toolbars.";
        public const string DisableChangingToolbarSettings = "Disables changing toolbar settings.";
        public const string DisableCloseIE = "Disables Internet Explorer closing.";
        public const string DisableDownloadDirectory = "Disables download directory modification.";
        public const string DisableForwardBackward = "Disables navigating.";
        public const string DisableFullScreenView = "Disables fullscreen view.";
        public const string DisableHtmlSource = "Disables HTML source viewing.";
        public const string DisableIESearch = "Disables \"Search\" item from the toolbar.";
        public const string DisableIEUpdates = "Disables IE automatic updates.";
        public const string DisableResetToDefault = "Disables reseting to default IE options.";
        public const string DisableScriptDebuger = "Disables \"Script Debuger\" item from the \"Tools\" menu.";
        public const string DownloadDirLocation = "Provides shortcut to set download directory.";
        public const string HideAddressBar = "Hides address bar.";
        public const string HideLinksBar = "Hides links bar.";
        public const string HideToolbar = "Hides toolbar.";
        public const string LaunchBrowserInNewProcess = "Launches a new instance of a browser in a new process.";
        public const string LockToolbar = "Locks toolbar position.";
        public const string PromtIEDownload = "Prompts user before downloading files via Internet Explorer.";
        public const string AutomateSiteCheck = "Enables automatic website checking with the MS Phising Filter.";
        public const string PhishingFilterSettings = "Disables MS Phishing Filter.";
        public const string DisableAccessubilityOptions = "Disables \"Acccesibility\" options";
        public const string DisableAutoCompleteForms = "Disables auto-complete for forms.";
        public const string DisableInternetConnectionWizard = "Disables internet connectiong wizard.";
        public const string DisableResetWebSettingsButton = "Disables reset to web setings button.";
        public const string HideAdvancedTabIE = "Hides \"Advanced\" tab.";
        public const string HideConnectionsTabIE = "Hides \"Connections\" tab.";
        public const string HideContentTabIE = "Hides \"Content\" tab.";
        public const string HideGeneralTabIE = "Hides \"General\" tab.";
        public const string HidePrivacyTabIE = "Hides \"Privacy\" tab.";
        public const string HideProgramsTabIE = "Hides \"Programs\" tab.";
        public const string HideSecurityTabIE = "Hides \"Security\" tab.";
        public const string ProhibitAddSiteZone = "Disables adding any site to any zone.";
        public const string ProhibitAdvancedSettings = "Disables any changes to \"Advanced\" options page.";
        public const string ProhibitAutomaticConfiguration = "Disables changes to \"Automatic Configuration\" options.";
        public const string ProhibitCalendarContacts = "Disables changes to \"Calendars and Contracts\" options.";
        public const string ProhibitColor = "Disables changes to \"Color\" options.";
        public const string ProhibitConnectionSettings = "Disables changes to \"Connection Settings\" options.";
        public const string ProhibitConnectionWizard = "Disables changes to \"Connection Wizard\".";
        public const string ProhibitDefaultBrowserCheck = "Disables changes to \"Default Browser Check\" options.";
        public const string ProhibitFont = "Disables changes to \"Font\" options.";
        public const string ProhibitHistorySettings = "Disables changes to \"History\" options.";
        public const string ProhibitHomePageSettings = "Disables changes to \"Home Page\" options.";
        public const string ProhibitLanguages = "Disables changes to \"Language\" options.";
        public const string ProhibitLinks = "Disables changes to \"Links\" options.";
        public const string ProhibitMessaging = "Disables changes to \"Messaging\" options.";
        public const string ProhibitPasswordSaveDialog = "Disables any prompt to save passwords.";
        public const string ProhibitPersonalCertificate = "Disables changes to \"Personal Certificate\" options.";
        public const string ProhibitPrivacySettings = "Disables changes to \"Privacy\" settings.";
        public const string ProhibitProfiles = "Disables changes to \"Profiles\" options.";
        public const string ProhibitProxySettings = "Disables changes to \"Proxy Settings\" options.";
        public const string ProhibitPublisherCertificate = "Disables changes to \"Publisher Certificate\" options.";
        public const string ProhibitRating = "Disables changes to \"Rating\" options.";
        public const string ProhibitSecurityCertificates = "Disables changes to \"Security Certificates\" options.";
        public const string ProhibitSiteCertificate = "Disables changes to \"Site Certificate\" options.";
        public const string ProhibitTempFilesIE = "Disables changes to \"Temporary Internet Files\" options.";
        public const string ProhibitTemporaryFiles = "Disables changes to \"Temporary Files\" options.";
    }
    public static class MediaPlayerPolicy
    {
        public const string DisableCodecDownload = "Disables codec download functionality.";
        public const string DisableDVDDataRetrieval = "Diables the functionality that tries to retrieve track information about CD/DVD contents.";
        public const string DisableMPAutorupdate = "Diables MediaPlayer autorupdate functionality.";
        public const string DisableMusicFileDataRetrieval = "Diables the functionality that tries to retrieve track information about music file contents.";
        public const string DisableRadioPresetRetrieval = "Diables the functionality that tries to retrieve and update information about radio presets.";
        public const string DisableRecentList = "Disables MediaPlayer's \"recent list\" feature.";
        public const string DisableScriptExec = "Diables the ability of running scripts that are linked together with media files (ie: subtitles).";
        public const string HideAnchorWindows = "Hides anchor windows.";
        public const string HideNetworkTab = "Hides the \"Network\" tab.";
        public const string HidePrivacyTab = "Hides the \"Privacy\" tab.";
        public const string HideSecurityTab = "Hides the \"Security\" tab.";
        public const string LeaveScreensaverEnabled = "Disables all screensavers when MediaPlayer is playing a media file.";
        public static class Backups
        {
            public const string DisableBackupRestore = "Disables backup/restore functionality.";
            public const string DisableBackupTab = "Hides the Backup's tab.";
            public const string DisableBackupToCDDV = "Disables backup to CD/DVD drives.";
            public const string DisableBackupToDisks = "Disables backups to HDD drives.";
            public const string DisableBackupToNetwork = "Disables backup to network drives.";
            public const string DisableRestoreTab = "Hides the Restore tab.";
        }
        public static class ExplorerIntegration
        {
            public const string DisableMPThumbnails = "Disables MediaPlayer thumbnails, inside Windows Explorer.";
            public const string DisableNetworkThumbnails = "Disables thumbnails in network folders.";
            public const string DisableMPMenuBar = "Disables the MediaPlayer menu bar.";
        }
    }
    public static class SystemTools
    {
        public const string TaskManager = "Provides a shortcut to 'Task Manager'.";
        public const string TaskScheduler = "Provides a shortcut to 'Task Scheduler'.";
        public const string UserAndPasswordBackup = "Provides a shortcut to 'User and Password Backup'.";
        public const string WindowsBackup = "Provides a shortcut to 'Windows Backup'.";
    }
    public static class WindowsErrorReports
    {
        public const string AutoCloseNonRespondingApps = "Automatically closes non-responding applications.";
        public const string DisableErrorReporting = "Disables \"report error\"/\"send error\" feature.";
        public const string IncludeKernelReport = "Includes kernel errors in reports.";
        public const string IncludeMicrosoftAppReport = "Includes application errors of Microsoft in reports.";
        public const string IncludeWinAppReport = "Includes Windows errors in reports.";
        public const string ShowErrorReportingWindow = "Shows the \"error reporting\"/\"send error\" confirmation notification.";
    }
}
