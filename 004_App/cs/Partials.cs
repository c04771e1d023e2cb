// The other halves of the two partial classes.
using NorlaRia.Interfaces;

namespace LocalMachineTweaks
{
    public partial class CombinedMachineFlagSetting
    {
        // Set when a key has neither marker value at zero.
        private bool firstKeyNonZero;
        private bool secondKeyNonZero;

        string IBooleanTweaker.Name => Label();
        string IBooleanTweaker.Description => Description();
        bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
    }
}

namespace Preferences
{
    public partial class RegistryOptionGroup : ISelectTweaker
    {
        string ISelectTweaker.Name => Label();
        string ISelectTweaker.Description => Description();
        IBooleanTweaker[] ISelectTweaker.Values => Options();
    }
}
