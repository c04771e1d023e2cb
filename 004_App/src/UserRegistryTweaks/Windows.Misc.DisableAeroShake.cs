using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace UserRegistryTweaks
{
	/// <summary>
	/// Per-user flag stored under the shared tz key beside the other user flags.
	/// </summary>
	public class UserFlagSettingFour : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.xa();
		}

		public string Description()
		{
			return StringTable.wz();
		}

		public bool IsEnabled()
		{
			// Resets the static hive before each access so the flag is never read from the machine
			// hive.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.tz(), StringTable.wy());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.tz(), StringTable.wy(), activate);
		}
	}
}
