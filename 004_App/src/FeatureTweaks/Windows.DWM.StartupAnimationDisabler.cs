using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace FeatureTweaks
{
	/// <summary>
	/// Per-user flag under the shared tz key, switched through the FlagValue helper.
	/// </summary>
	public class UserFlagSettingNine : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.uz();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			// The hive is static and shared, so it is reset on each call before use.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.tz(), StringTable.uy());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.tz(), StringTable.uy(), activate);
		}
	}
}
