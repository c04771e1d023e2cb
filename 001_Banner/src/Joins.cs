// The names that 001's files use for classes that stand in the other parts under other names.
// Navigation framework (007), services (007), and the catalog slots (003, 004, 007).
extern alias r004;
extern alias r004cs;
global using Interfaces = NorlaRia.Interfaces;
global using StyledPanel = ExpandablePanel;
global using NavigationTree = ItemStackPanel;
global using NavigationItem = LinkSelectorPanel;
global using PageItem = ResourceEntry;
global using GroupFactory = ResourceSource;
global using ItemSelectionEventArgs = global::ControlEventArgs;
global using PageRequestEventArgs = ItemEventArgs;
global using SidePanel = NotesPanel;
global using StatusLabel = LinkStatusPanel;
global using av = ControlFactory;
global using ShellEvents = ComponentRegistry;
global using ImageLoader = ResourceLoader;
global using e6 = r004::ToolEntry;
global using UnselectedItems = NorlaRia.UIComponents.TweakComponents.DailyTools.Base.UnselectedItems;

// G1: launchers, pages, system tweaks.
global using ep = RegistryScan.MachineFlagItem;
global using iu = RegistryScan.MachineSettingItem;
global using es = RegistryScan.RegistryFlagItem;
global using ej = RegistryScan.MachineRegistryTweak;
global using gs = RegistryScan.ShellIntegration;
global using gl = r004::RegistryBackupTask;
global using ig = r004::FileSelectTask;
global using fo = r004cs::FeatureTweaks.UserFlagSettingNine;
global using gx = r004cs::UserRegistryTweaks.UserFlagSettingFive;
global using fq = r004cs::UserRegistryTweaks.UserFlagSettingFour;
global using iq = r004cs::FeatureTweaks.UserFlagSettingThree;
global using cl = r004cs::UserRegistryTweaks.UserFlagSettingTwo;
global using ao = r004cs::UserRegistryTweaks.UserFlagSettingOne;
global using a6 = r004cs::Behavior.UserFlagSettingEight;
global using bz = r004cs::Behavior.UserFlagSettingSix;
global using ei = r004cs::LocalMachineTweaks.InvertedMachineFlagSetting;
global using hz = r004cs::LocalMachineTweaks.MachineFlagPairSetting;
global using bg = r004cs::LocalMachineTweaks.CombinedMachineFlagSetting;
global using ds = r004cs::Behavior.ComparedStringSetting;
global using dq = r004cs::LocalMachineTweaks.MachineFlagSettingOne;
global using x = r004cs::ThrottleTweaks.ThrottleLimitSetting;
global using c5 = r004::CurrentUserSettings;
global using a2 = r004::RegistryTimeoutSettings;
global using eh = StartMenuTweaks.StartMenuSpeed;
global using a9 = r004::ClassesRootCleanup;
global using ag = r004::ClassesRootToggle;
global using gv = r004::CurrentUserPathToggle;
global using h8 = r004::CurrentUserToggle;
global using ih = r004::FeatureFlagSetting;
global using ai = r004::CurrentUserDwordReader;
global using a1 = r004::CurrentUserDwordToggle3;
global using bp = r004::CurrentUserPolicyTweak;
global using gc = r004::CurrentUserDwordTweak;
global using p = r004::DualHiveFlagTweak;
global using g0 = r004::MachineFeatureToggle2;
global using go = r004::MachineFlagToggle3;
global using ek = r004::MachineModeToggle;
global using d7 = r004::UserFlagToggle;
global using bu = r004::CurrentUserDwordToggle;
global using d6 = r004::CurrentUserFeatureToggle;
global using ad = r004::CurrentUserFlagSetting;
global using il = r004::CurrentUserPolicyFlag;
global using aw = r004::LocalMachineDwordToggle;
global using fz = r004::BinaryRegistryWriter;
global using b3 = r004::ClassesRegistryWriter;
global using ed = r004::ExplorerRegistryWriter;
global using gy = r004::MachineRegistryWriter;
global using a = r004::ProfileRegistryWriter;
global using aa = r004::ClassesRootRegistrySetting;
global using s = r004::CurrentUserDwordSetting;
global using dz = r004::LocalMachineFeatureSwitch;
global using ch = r004::CurrentUserBinaryOptionToggle;
global using bs = r004::CurrentUserBinaryToggle;
global using eq = r004::CurrentUserFlagToggle;
global using @if = r004::LocalMachineDwordToggle2;
global using f9 = r004::LocalMachineFlagToggle;
global using e4 = r004::LocalMachineStringToggle;
global using g = r004::LocalMachineValueToggle;
global using cq = SecurityTweaks.DisableWindowsHotkeys;
global using id = r004::SystemSettings.StringRegistryToggle;
global using cr = r004::SystemSettings.DwordRegistryToggle;
global using al = r004cs::App.Startup.SecondaryStartup;
global using eg = SecurityTweaks.DisableRegistryTools;
global using cp = SecurityTweaks.FireWallEnabled;
global using g7 = SecurityTweaks.FireWallExceptionsDisabled;
global using eo = SecurityTweaks.FireWallNotificationsEnabled;
global using ga = SecurityTweaks.IEEnablePopupBlocker;
global using bi = SecurityTweaks.IEAskToSavePasswords;
global using h7 = SecurityTweaks.IESugestFormPassword;

// G3.
global using hw = r004::SelectTweaker;
global using fc = Presets.DefaultOptions;

// G5. f0: the nine defrag modes as a select (DefragModeMenu is a copy of this list that implements no select interface).
global using f0 = App.Benchmark.ScanOptionGroup;
global using bn = r004cs::Preferences.RegistryOptionGroup;
global using fm = SecurityTweaks.AllowAllUpdateFeatures;
global using c2 = SecurityTweaks.AutomaticUpdate;
global using em = SecurityTweaks.DisableUpdateDeviceDriver;
global using gq = SecurityTweaks.InstallUpdatesOnShutdown;

// G6.
global using bk = r004::SecondaryCommand;
global using cd = r004::TertiaryCommand;
global using bj = r004::PrimaryCommand;
global using hr = r004::App.Preferences.CurrentUserFlag;
global using a0 = r004::App.Preferences.CurrentUserAltFlag;
global using de = r004::App.Preferences.CurrentUserOtherFlag;
global using d3 = r004::DwordToggle;
global using f1 = r004::UserPolicyToggleA;
global using fx = r004::CurrentUserFlagTweak;
global using hk = r004::LocalMachineFlagTweak;
global using gr = r004::StartupRegistryWriter;
global using b8 = r004::UserPolicyToggleB;
global using du = r004::UserPolicyToggleC;
global using k = r004::UserPolicyToggleD;
global using fr = r004::MachinePolicyToggle;
global using z = r004::UserPolicyToggleE;
global using fh = r004::ClassesRootContextEntry;

// G7.
global using fd = r004cs::App.Startup.CurrentUserStartup;

// Pages (007).
global using ev = Scanner.RegistryScanPage;
global using el = Dialogs.ItemScanView;
global using am = MenuForm;
global using f6 = ResultsView;
global using cz = AboutDialog2;
global using io = MonitorPanel;
global using c1 = App.Benchmark.BenchmarkForm;
global using it = HardwareInfoPanel;
global using ip = SystemInfoForm;
global using cw = SampleItemStackPanel;
global using dg = SettingsPanel2;
global using cn = OptionsPanel;
global using bf = OptionsPanel2;
global using fe = OptionsPanel4;
global using gh = SettingsPanel;
global using f2 = Presets.ScanControl;
global using f3 = SyncForm;
global using eu = DescriptionPanel;
global using dr = App.Scanning.UpdateForm;
global using h = AboutPanel;
global using fn = LinkListPanel;
