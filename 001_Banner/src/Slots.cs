// The catalog slots that no class in the other parts fills, in the plainest form their interface and neighbours need.
// Their captions are hidden (blank), like their neighbours'; the on/off ones keep their state the way 003's policy tweaks do.
extern alias r003;
using System.Windows.Forms;
using Microsoft.Win32;
using NorlaRia.Interfaces;

// G3P2S1: the appearance switches beside the visual-effects select (Vista section).
public class hg : r003::TweakAttribute { public override string UserText => string.Empty; public override string ConsolePrompt => string.Empty; }
public class ac : r003::TweakAttribute { public override string UserText => string.Empty; public override string ConsolePrompt => string.Empty; }
public class dd : r003::TweakAttribute { public override string UserText => string.Empty; public override string ConsolePrompt => string.Empty; }

// G5P3S2: the one select under the Windows Update switches; its choice is a DWORD under HKCU\Software\Policies.
public class ft : ISelectTweaker
{
    private sealed class Choice : IBooleanTweaker
    {
        private readonly int index;
        public Choice(int index) { this.index = index; }
        public string Name => string.Empty;
        public string Description => string.Empty;
        public bool Value
        {
            get { using (RegistryKey key = Registry.CurrentUser.OpenSubKey(@"Software\Policies")) return key != null && index.Equals(key.GetValue(nameof(ft))); }
            set { if (value) using (RegistryKey key = Registry.CurrentUser.CreateSubKey(@"Software\Policies")) key.SetValue(nameof(ft), index, RegistryValueKind.DWord); }
        }
    }

    public string Name => string.Empty;
    public string Description => string.Empty;
    public IBooleanTweaker[] Values { get; } = { new Choice(0), new Choice(1), new Choice(2) };
}

// G6P5: the IE panel between the menus and the Options-tabs sections: the two IE tweaks that no section names.
public class b1 : TweakSection
{
    public b1() : base(string.Empty, new Control[] { av.a(new InternetExplorerTweaks.AutomateSiteCheck()), av.a(new InternetExplorerTweaks.PhishingFilterSettings()) }) { }
}

// G3P3, G3P4: the two tree pages no tree class fills. They hold 003's launchers that nothing else reaches: the admin tools and the
// recent-list cleaners.
public class ae : NavigationTree
{
    public ae() : base(string.Empty, new TweakSection(string.Empty, av.a(new IProgramsLauncher[] {
        new SystemTools.AutorizationManager(), new SystemTools.CertificationManager(),
        new SystemTools.ComputerManager(), new SystemTools.DefaultsApplications(), new SystemTools.DeviceManager(),
        new SystemTools.DirectXDiagnostic(), new SystemTools.DiskDefragmenter(), new SystemTools.DiskManagement(),
        new SystemTools.DriverVerificationManager(), new SystemTools.EventViever(),
        new SystemTools.FileServerManagement(), new SystemTools.FirewallManager(), new SystemTools.GroupPolicy(),
        new SystemTools.IndexingService(), new SystemTools.LocalUsersGroups(), new SystemTools.PerformanceMonitor(),
        new SystemTools.PolicyEditor(), new SystemTools.PrintManagement(), new SystemTools.PrivateCharacterEditor(),
        new SystemTools.RegistryEditor(), new SystemTools.RemovableStorage(), new SystemTools.SecurityCenter(),
        new SystemTools.SecurityManager(), new SystemTools.ServicesManager(), new SystemTools.SharedFolders(),
        new SystemTools.SystemRestore(), new SystemTools.TaskManager(), new SystemTools.TaskScheduler(),
        new SystemTools.UserAndPasswordBackup(), new SystemTools.WindowsBackup() }))) { }
}

public class ef : NavigationTree
{
    public ef() : base(string.Empty, new TweakSection(string.Empty, av.a(new IProgramsLauncher[] {
        new RecentCleaner.CleanRealPlayerFileMenu(), new RecentCleaner.CleanRecentDocumentList(),
        new RecentCleaner.CleanTempFileMenu(), new RecentCleaner.CleanWinZipFileMenu(),
        new RecentCleaner.CleanRecycleBin(), new RecentCleaner.CleanDAFileMenu(),
        new RecentCleaner.CleanIEWebAddresses(), new RecentCleaner.CleanMPFileMenu(),
        new RecentCleaner.CleanRunMenuItems(), new RecentCleaner.CleanWinZipSendTo(),
        new RecentCleaner.CleanWordPadFileMenu() }))) { }
}
