using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace FeatureTweaks
{
	/// <summary>
	/// Per-user flag kept in the same current user key (tz) that several other flag settings share.
	/// </summary>
	public class UserFlagSettingThree : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.xc();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			// Points the shared hive at the current user before reading, since another setting may
			// have changed it.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.tz(), StringTable.xb());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.tz(), StringTable.xb(), activate);
		}
	}
}
