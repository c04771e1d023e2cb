using System;
using System.IO;
using Microsoft.Win32;
using NorlaRia.Interfaces;
using Xunit;

public class TweakTests
{
    [Fact]
    public void PolicyToggleIsSetReadBackAndCleared()
    {
        IBooleanTweaker tweak = new InternetExplorerTweaks.DisableFavorites();
        tweak.Value = true;
        Assert.True(new InternetExplorerTweaks.DisableFavorites().Value);
        using (RegistryKey key = Registry.CurrentUser.OpenSubKey(@"Software\Policies\InternetExplorerTweaks"))
            Assert.Equal(1, key.GetValue("DisableFavorites"));

        tweak.Value = false;
        Assert.False(new InternetExplorerTweaks.DisableFavorites().Value);
        using (RegistryKey key = Registry.CurrentUser.OpenSubKey(@"Software\Policies\InternetExplorerTweaks"))
            Assert.Null(key.GetValue("DisableFavorites"));
    }

    [Fact]
    public void StringValueTweakKeepsItsText()
    {
        IFolderTweaker tweak = new InternetExplorerTweaks.DownloadDirLocation();
        tweak.Value = @"D:\Downloads";
        Assert.Equal(@"D:\Downloads", new InternetExplorerTweaks.DownloadDirLocation().Value);
        tweak.Value = string.Empty;
    }

    [Fact]
    public void ShortcutTweakWritesItsFileOnTheDesktop()
    {
        string desktop = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory);
        Directory.CreateDirectory(desktop);
        string file = Path.Combine(desktop, "Lock Computer.lnk");
        File.Delete(file);

        ((IProgramsLauncher)new Desktop.CreateLockComputer()).Launch();

        Assert.True(File.Exists(file));
        File.Delete(file);
    }

    [Fact]
    public void VistaOnlyTweakReportsItselfSo()
    {
        VistaOnlyAttribute.IsOnVista = false;
        Assert.True(VistaOnlyAttribute.IsDisabled(new StartMenuTweaks.HideGames()));
        Assert.False(VistaOnlyAttribute.IsDisabled(new StartMenuTweaks.HideRun()));
    }
}
