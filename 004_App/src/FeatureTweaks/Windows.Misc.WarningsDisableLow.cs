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
	public class UserFlagSettingSeven : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.vq();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			// Sets the shared hive before reading, since it is static across all settings.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.tz(), StringTable.vp());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.tz(), StringTable.vp(), activate);
		}
	}
}
