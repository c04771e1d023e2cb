using LocalMachineTweaks;
using Microsoft.Win32;
using NorlaRia.Interfaces;
using ThrottleTweaks;
using UserRegistryTweaks;
using Xunit;

// The key and value names are hidden strings (String.Empty), so every tweak works on the default
// value of its hive's root key.
public class TweakTests : System.IDisposable
{
    public void Dispose()
    {
        Registry.CurrentUser.DeleteValue("", false);
        Registry.LocalMachine.DeleteValue("", false);
    }

    [Fact]
    public void UserFlagRoundTrips()
    {
        IBooleanTweaker tweak = new UserFlagSettingOne();
        tweak.Value = true;
        Assert.True(tweak.Value);
        Assert.Equal(1, Registry.CurrentUser.GetValue(""));
        tweak.Value = false;
        Assert.False(tweak.Value);
    }

    [Fact]
    public void InvertedMachineFlagStoresZeroWhenOn()
    {
        IBooleanTweaker tweak = new InvertedMachineFlagSetting();
        tweak.Value = true;
        Assert.Equal(0, Registry.LocalMachine.GetValue(""));
        Assert.True(tweak.Value);
        tweak.Value = false;
        Assert.Equal(1, Registry.LocalMachine.GetValue(""));
        Assert.False(tweak.Value);
    }

    [Fact]
    public void IntervalReadsBackWhatWasSet()
    {
        IIntervalSelecter setting = new ThrottleLimitSetting();
        setting.Value = 3000;
        Assert.Equal(3000, setting.Value);
        Assert.Equal("3000", Registry.CurrentUser.GetValue(""));
    }
}
