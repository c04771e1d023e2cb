using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace Behavior
{
	/// <summary>
	/// Per-user flag kept in its own key (va) rather than the shared tz key.
	/// </summary>
	[RegistryBacked]
	public class UserFlagSettingEight : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.vc();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			// Points the static hive at the current user before reading.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(StringTable.va(), StringTable.vb());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(StringTable.va(), StringTable.vb(), activate);
		}
	}
}
