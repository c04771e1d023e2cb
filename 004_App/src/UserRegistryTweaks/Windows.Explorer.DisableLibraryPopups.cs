using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace UserRegistryTweaks
{
	/// <summary>
	/// A per-user on/off flag kept under the current user hive through the shared base helper.
	/// </summary>
	public class UserFlagSettingOne : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.xr();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			// The hive is a shared static on the base, so it is set before every read to point at
			// the current user and not at a hive left by another setting.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.tz(), StringTable.xq());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.tz(), StringTable.xq(), activate);
		}
	}
}
