using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace Behavior
{
	/// <summary>
	/// Per-user flag with its own key (vr), unlike the settings that use the shared tz key.
	/// </summary>
	[RegistryBacked]
	public class UserFlagSettingSix : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.vt();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			// Resets the static hive to the current user before the read.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.vr(), StringTable.vs());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.vr(), StringTable.vs(), activate);
		}
	}
}
