using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace UserRegistryTweaks
{
	/// <summary>
	/// Per-user flag stored under the shared tz key and switched through the base helper.
	/// </summary>
	public class UserFlagSettingFive : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.vz();
		}

		public string Description()
		{
			return StringTable.vy();
		}

		public bool IsEnabled()
		{
			// Resets the shared static hive first, because any setting can change it.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.tz(), StringTable.vx());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.tz(), StringTable.vx(), activate);
		}
	}
}
