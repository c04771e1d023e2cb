// What each one-shot launcher (TweakBase) does, keyed by its class: the Windows program or console file it
// starts, the recent list (HKCU key) or folder it clears, or the order key it removes. The names are Windows'
// own (and the named programs'); a start that fails throws to the caller, which reports it.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using Microsoft.Win32;

internal static class Launches
{
    private const string Explorer = @"Software\Microsoft\Windows\CurrentVersion\Explorer\";
    private const string WinZip = @"Software\Nico Mak Computing\WinZip\";

    internal static readonly Dictionary<Type, Action> Table = new Dictionary<Type, Action>
    {
        { typeof(SystemTools.AutorizationManager), Start("azman.msc") },
        { typeof(SystemTools.CertificationManager), Start("certmgr.msc") },
        { typeof(SystemTools.ComputerManager), Start("compmgmt.msc") },
        { typeof(SystemTools.DefaultsApplications), Start("control.exe", "/name Microsoft.DefaultPrograms") },
        { typeof(SystemTools.DeviceManager), Start("devmgmt.msc") },
        { typeof(SystemTools.DirectXDiagnostic), Start("dxdiag.exe") },
        { typeof(SystemTools.DiskDefragmenter), Start("dfrgui.exe") },
        { typeof(SystemTools.DiskManagement), Start("diskmgmt.msc") },
        { typeof(SystemTools.DriverVerificationManager), Start("verifier.exe") },
        { typeof(SystemTools.EventViever), Start("eventvwr.msc") },
        { typeof(SystemTools.FileServerManagement), Start("filesvr.msc") },
        { typeof(SystemTools.FirewallManager), Start("wf.msc") },
        { typeof(SystemTools.GroupPolicy), Start("gpmc.msc") },
        { typeof(SystemTools.IndexingService), Start("ciadv.msc") },
        { typeof(SystemTools.LocalUsersGroups), Start("lusrmgr.msc") },
        { typeof(SystemTools.PerformanceMonitor), Start("perfmon.msc") },
        { typeof(SystemTools.PolicyEditor), Start("gpedit.msc") },
        { typeof(SystemTools.PrintManagement), Start("printmanagement.msc") },
        { typeof(SystemTools.PrivateCharacterEditor), Start("eudcedit.exe") },
        { typeof(SystemTools.RegistryEditor), Start("regedit.exe") },
        { typeof(SystemTools.RemovableStorage), Start("ntmsmgr.msc") },
        { typeof(SystemTools.SecurityCenter), Start("wscui.cpl") },
        { typeof(SystemTools.SecurityManager), Start("secpol.msc") },
        { typeof(SystemTools.ServicesManager), Start("services.msc") },
        { typeof(SystemTools.SharedFolders), Start("fsmgmt.msc") },
        { typeof(SystemTools.SystemRestore), Start("rstrui.exe") },
        { typeof(SystemTools.TaskManager), Start("taskmgr.exe") },
        { typeof(SystemTools.TaskScheduler), Start("taskschd.msc") },
        { typeof(SystemTools.UserAndPasswordBackup), Start("rundll32.exe", "keymgr.dll,PRShowSaveWizardExW") },
        { typeof(SystemTools.WindowsBackup), Start("sdclt.exe") },

        { typeof(RecentCleaner.CleanRealPlayerFileMenu), ClearLists(Enumerable.Range(1, 8).Select(i => @"Software\RealNetworks\RealPlayer\6.0\Preferences\MostRecentClips" + i).ToArray()) },
        { typeof(RecentCleaner.CleanRecentDocumentList), ClearLists(Explorer + "RecentDocs") },
        { typeof(RecentCleaner.CleanTempFileMenu), ClearFolders("TEMP", "TMP", "windir") },
        { typeof(RecentCleaner.CleanWinZipFileMenu), ClearLists(WinZip + "filemenu") },
        { typeof(RecentCleaner.CleanRecycleBin), () => SHEmptyRecycleBin(IntPtr.Zero, null, 7) },
        { typeof(RecentCleaner.CleanDAFileMenu), ClearLists(@"Software\SpeedBit\Download Accelerator\History") },
        { typeof(RecentCleaner.CleanIEWebAddresses), ClearLists(@"Software\Microsoft\Internet Explorer\TypedURLs") },
        { typeof(RecentCleaner.CleanMPFileMenu), ClearLists(@"Software\Microsoft\MediaPlayer\Player\RecentFileList", @"Software\Microsoft\MediaPlayer\Player\RecentURLList") },
        { typeof(RecentCleaner.CleanRunMenuItems), ClearLists(Explorer + "RunMRU") },
        { typeof(RecentCleaner.CleanWinZipSendTo), ClearLists(WinZip + "extract") },
        { typeof(RecentCleaner.CleanWordPadFileMenu), ClearLists(@"Software\Microsoft\Windows\CurrentVersion\Applets\Wordpad\Recent File List") },

        { typeof(StartMenuTweaks.ResortStartMenu), RemoveKeys(Explorer + @"MenuOrder\Start Menu", Explorer + @"MenuOrder\Start Menu2") },
        { typeof(InternetExplorerTweaks.ResortFavorites), RemoveKeys(Explorer + @"MenuOrder\Favorites") },
    };

    // Through the shell, as Windows opens a program, console (.msc) or control-panel (.cpl) file by name.
    private static Action Start(string file, string arguments = "")
    {
        return () => { using (Process.Start(new ProcessStartInfo(file, arguments) { UseShellExecute = true })) { } };
    }

    // Every value and subkey of each HKCU list key; the key stays.
    private static Action ClearLists(params string[] keys)
    {
        return () =>
        {
            foreach (string path in keys)
                using (RegistryKey key = Registry.CurrentUser.OpenSubKey(path, true))
                {
                    if (key == null) continue;
                    foreach (string name in key.GetValueNames()) key.DeleteValue(name);
                    foreach (string name in key.GetSubKeyNames()) key.DeleteSubKeyTree(name);
                }
        };
    }

    // The files and folders in each temp folder (%TEMP%, %TMP%, %windir%\Temp); ones in use stay.
    private static Action ClearFolders(params string[] variables)
    {
        return () =>
        {
            foreach (string variable in variables)
            {
                string folder = Environment.GetEnvironmentVariable(variable);
                if (string.IsNullOrEmpty(folder)) continue;
                if (variable == "windir") folder = Path.Combine(folder, "Temp");
                if (!Directory.Exists(folder)) continue;
                foreach (string entry in Directory.GetFileSystemEntries(folder))
                {
                    try
                    {
                        if (Directory.Exists(entry)) Directory.Delete(entry, true);
                        else File.Delete(entry);
                    }
                    catch (IOException) { }
                    catch (UnauthorizedAccessException) { }
                }
            }
        };
    }

    private static Action RemoveKeys(params string[] keys)
    {
        return () => { foreach (string key in keys) Registry.CurrentUser.DeleteSubKeyTree(key, false); };
    }

    // No confirmation, progress or sound (SHERB_NOCONFIRMATION | SHERB_NOPROGRESSUI | SHERB_NOSOUND).
    [DllImport("shell32.dll", CharSet = CharSet.Unicode)]
    private static extern int SHEmptyRecycleBin(IntPtr window, string rootPath, uint flags);
}
