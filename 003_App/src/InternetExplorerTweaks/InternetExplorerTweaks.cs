using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.Win32;
using NorlaRia;

namespace InternetExplorerTweaks
{
    /// <summary>
    /// Disables 'Favorites' menu.
    /// </summary>
    public class DisableFavorites : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Every browser tweak reads its name from NorlaRiaLocals.InternetExplorer, keyed by the
            // class name.
            get { return NorlaRiaLocals.InternetExplorer.DisableFavorites; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty and never null for every browser tweak, including the ones with a different
            // base class below.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Disables 'New' item from the 'File' menu.
    /// </summary>
    public class DisableFileNew : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableFileNew; }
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
    /// Disables 'Open...' item from the 'File' menu.
    /// </summary>
    public class DisableIEFileOpen : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableIEFileOpen; }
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
    /// Disables right-click menu.
    /// </summary>
    public class DisableIERightClick : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Overrides only the name and description, so the policy handling is the same as for
            // every other PolicyValueRegistryTweak.
            get { return NorlaRiaLocals.InternetExplorer.DisableIERightClick; }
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
    /// Disables 'Open Link in New Window' item.
    /// </summary>
    public class DisableOpenInNewWindow : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableOpenInNewWindow; }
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
    /// Disables 'Save As...' item from the 'File' menu.
    /// </summary>
    public class DisableSaveAs : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableSaveAs; }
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
    /// Disables 'Internet Options' item from 'Tools' menu.
    /// </summary>
    public class DisableToolsIEMenu : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableToolsIEMenu; }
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
    /// Removes 'Send Feedback' item from the 'Help' menu.
    /// </summary>
    public class RemoveFeedback : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.RemoveFeedback; }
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
    /// Removes 'Mail and "News" items from the 'File' menu.
    /// </summary>
    public class RemoveMails : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key matches the class name; keep the two in step when renaming.
            get { return NorlaRiaLocals.InternetExplorer.RemoveMails; }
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
    /// Removes 'For Netscape Users' item from the 'Help' menu.
    /// </summary>
    public class RemoveNetscape : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.RemoveNetscape; }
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
    /// Removes 'Print' and 'Print Preview' items from the 'File' menu.
    /// </summary>
    public class RemovePrint : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.RemovePrint; }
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
    /// Removes 'Tip of the Day' item from the 'Help' menu.
    /// </summary>
    public class RemoveTipOfTheDay : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.RemoveTipOfTheDay; }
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
    /// Removes 'Tour' item from the 'Help' menu.
    /// </summary>
    public class RemoveTour : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.RemoveTour; }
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
    /// Re-sorts contents of 'Favorites'.
    /// </summary>
    public class ResortFavorites : TweakBase
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Unlike its neighbours this derives from TweakBase rather than
            // PolicyValueRegistryTweak, so it gets no policy registry behaviour from its base.
            get { return NorlaRiaLocals.InternetExplorer.ResortFavorites; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty and never null, like the policy tweaks around it.
            get { return string.Empty; }
        }
        #endregion
    }

    /// <summary>
    /// Diables toolbar customization functionality.
    /// </summary>
    public class DisableBrowserToolbarCustomizations : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableBrowserToolbarCustomizations; }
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
    /// Disables chenging installed toolbars.
    /// </summary>
    public class DisableChangesBrowserBar : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key matches the class name, so it must change along with it.
            get { return NorlaRiaLocals.InternetExplorer.DisableChangesBrowserBar; }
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
    /// Disables changing toolbar settings.
    /// </summary>
    public class DisableChangingToolbarSettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableChangingToolbarSettings; }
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
    /// Disables Internet Explorer closing.
    /// </summary>
    public class DisableCloseIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Only the label is defined here; the base class supplies everything else.
            get { return NorlaRiaLocals.InternetExplorer.DisableCloseIE; }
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
    /// Disables download directory modification.
    /// </summary>
    public class DisableDownloadDirectory : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableDownloadDirectory; }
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
    /// Disables navigating.
    /// </summary>
    public class DisableForwardBackward : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableForwardBackward; }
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
    /// Disables fullscreen view.
    /// </summary>
    public class DisableFullScreenView : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableFullScreenView; }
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
    /// Disables HTML source viewing.
    /// </summary>
    public class DisableHtmlSource : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableHtmlSource; }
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
    /// Disables "Search" item from the toolbar.
    /// </summary>
    public class DisableIESearch : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableIESearch; }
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
    /// Disables IE automatic updates.
    /// </summary>
    public class DisableIEUpdates : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The name is resolved through NorlaRiaLocals on every read, never cached in the class.
            get { return NorlaRiaLocals.InternetExplorer.DisableIEUpdates; }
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
    /// Disables reseting to default IE options.
    /// </summary>
    public class DisableResetToDefault : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableResetToDefault; }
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
    /// Disables "Script Debuger" item from the "Tools" menu.
    /// </summary>
    public class DisableScriptDebuger : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableScriptDebuger; }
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
    /// Provides shortcut to set download directory.
    /// </summary>
    public class DownloadDirLocation : PolicyStringValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This derives from PolicyStringValueRegistryTweak, so it holds a string value instead
            // of the on/off value of the other policy tweaks here.
            get { return NorlaRiaLocals.InternetExplorer.DownloadDirLocation; }
        }
        /// <summary>
        /// Returns the localized description of the tweak.
        /// </summary>
        public override string Description
        {
            // Empty and never null even though this tweak takes a string value.
            get { return string.Empty; }
        }
        #endregion
    }
    
    /// <summary>
    /// Hides address bar.
    /// </summary>
    public class HideAddressBar : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideAddressBar; }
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
    /// Hides links bar.
    /// </summary>
    public class HideLinksBar : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideLinksBar; }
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
    /// Hides toolbar.
    /// </summary>
    public class HideToolbar : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideToolbar; }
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
    /// Launches a new instance of a browser in a new process.
    /// </summary>
    public class LaunchBrowserInNewProcess : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.LaunchBrowserInNewProcess; }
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
    /// Locks toolbar position.
    /// </summary>
    public class LockToolbar : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.LockToolbar; }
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
    /// Prompts user before downloading files via Internet Explorer.
    /// </summary>
    public class PromtIEDownload : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key keeps the class name's exact spelling, so a rename must change
            // both together.
            get { return NorlaRiaLocals.InternetExplorer.PromtIEDownload; }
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
    /// Enables automatic website checking with the MS Phising Filter.
    /// </summary>
    public class AutomateSiteCheck : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This and PhishingFilterSettings read separate localized entries, so each can be
            // labelled on its own.
            get { return NorlaRiaLocals.InternetExplorer.AutomateSiteCheck; }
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
    /// Disables MS Phishing Filter.
    /// </summary>
    public class PhishingFilterSettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The displayed text comes from the NorlaRiaLocals entry, not from the summary above.
            get { return NorlaRiaLocals.InternetExplorer.PhishingFilterSettings; }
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
    /// Disables "Acccesibility" options
    /// </summary>
    public class DisableAccessubilityOptions : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The key keeps the class name's spelling; changing one without the other breaks the
            // lookup at compile time.
            get { return NorlaRiaLocals.InternetExplorer.DisableAccessubilityOptions; }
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
    /// Disables auto-complete for forms.
    /// </summary>
    public class DisableAutoCompleteForms : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableAutoCompleteForms; }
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
    /// Disables internet connectiong wizard.
    /// </summary>
    public class DisableInternetConnectionWizard : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableInternetConnectionWizard; }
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
    /// Disables reset to web setings button.
    /// </summary>
    public class DisableResetWebSettingsButton : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.DisableResetWebSettingsButton; }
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
    /// Hides "Advanced" tab.
    /// </summary>
    public class HideAdvancedTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The options-tab tweaks all carry an IE suffix, which keeps them apart from the media
            // player tab tweaks with similar names.
            get { return NorlaRiaLocals.InternetExplorer.HideAdvancedTabIE; }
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
    /// Hides "Connections" tab.
    /// </summary>
    public class HideConnectionsTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideConnectionsTabIE; }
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
    /// Hides "Content" tab.
    /// </summary>
    public class HideContentTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideContentTabIE; }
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
    /// Hides "General" tab.
    /// </summary>
    public class HideGeneralTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideGeneralTabIE; }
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
    /// Hides "Privacy" tab.
    /// </summary>
    public class HidePrivacyTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This reads NorlaRiaLocals.InternetExplorer.HidePrivacyTabIE, a different entry from
            // the media player HidePrivacyTab.
            get { return NorlaRiaLocals.InternetExplorer.HidePrivacyTabIE; }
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
    /// Hides "Programs" tab.
    /// </summary>
    public class HideProgramsTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.HideProgramsTabIE; }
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
    /// Hides "Security" tab.
    /// </summary>
    public class HideSecurityTabIE : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // This reads a different entry from the media player HideSecurityTab, despite the
            // similar name.
            get { return NorlaRiaLocals.InternetExplorer.HideSecurityTabIE; }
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
    /// Disables adding any site to any zone.
    /// </summary>
    public class ProhibitAddSiteZone : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The Prohibit tweaks only set their labels; the policy behaviour is the same for
            // every one of them.
            get { return NorlaRiaLocals.InternetExplorer.ProhibitAddSiteZone; }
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
    /// Disables any changes to "Advanced" options page.
    /// </summary>
    public class ProhibitAdvancedSettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitAdvancedSettings; }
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
    /// Disables changes to "Automatic Configuration" options.
    /// </summary>
    public class ProhibitAutomaticConfiguration : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitAutomaticConfiguration; }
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
    /// Disables changes to "Calendars and Contracts" options.
    /// </summary>
    public class ProhibitCalendarContacts : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // The localized key matches the class name, not the summary wording.
            get { return NorlaRiaLocals.InternetExplorer.ProhibitCalendarContacts; }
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
    /// Disables changes to "Color" options.
    /// </summary>
    public class ProhibitColor : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitColor; }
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
    /// Disables changes to "Connection Settings" options.
    /// </summary>
    public class ProhibitConnectionSettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitConnectionSettings; }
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
    /// Disables changes to "Connection Wizard".
    /// </summary>
    public class ProhibitConnectionWizard : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitConnectionWizard; }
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
    /// Disables changes to "Default Browser Check" options.
    /// </summary>
    public class ProhibitDefaultBrowserCheck : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitDefaultBrowserCheck; }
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
    /// Disables changes to "Font" options.
    /// </summary>
    public class ProhibitFont : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitFont; }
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
    /// Disables changes to "History" options.
    /// </summary>
    public class ProhibitHistorySettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitHistorySettings; }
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
    /// Disables changes to "Home Page" options.
    /// </summary>
    public class ProhibitHomePageSettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitHomePageSettings; }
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
    /// Disables changes to "Language" options.
    /// </summary>
    public class ProhibitLanguages : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitLanguages; }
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
    /// Disables changes to "Links" options.
    /// </summary>
    public class ProhibitLinks : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitLinks; }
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
    /// Disables changes to "Messaging" options.
    /// </summary>
    public class ProhibitMessaging : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitMessaging; }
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
    /// Disables any prompt to save passwords.
    /// </summary>
    public class ProhibitPasswordSaveDialog : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Resolved through NorlaRiaLocals on every read, like every tweak in this file.
            get { return NorlaRiaLocals.InternetExplorer.ProhibitPasswordSaveDialog; }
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
    /// Disables changes to "Personal Certificate" options.
    /// </summary>
    public class ProhibitPersonalCertificate : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitPersonalCertificate; }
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
    /// Disables changes to "Privacy" settings.
    /// </summary>
    public class ProhibitPrivacySettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitPrivacySettings; }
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
    /// Disables changes to "Profiles" options.
    /// </summary>
    public class ProhibitProfiles : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            get { return NorlaRiaLocals.InternetExplorer.ProhibitProfiles; }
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
    /// Disables changes to "Proxy Settings" options.
    /// </summary>
    public class ProhibitProxySettings : PolicyValueRegistryTweak
    {
        #region Properties
        /// <summary>
        /// Returns the localized name of the tweak.
        /// </summary>
        public override string Name
        {
            // Empty descriptions hold for this last tweak too, so no browser tweak supplies one.
            get { return NorlaRiaLocals.InternetExplorer.ProhibitProxySettings; }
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
