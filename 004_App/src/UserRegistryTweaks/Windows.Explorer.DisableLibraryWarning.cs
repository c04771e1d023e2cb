using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace UserRegistryTweaks
{
	/// <summary>
	/// Per-user flag read and written through the FlagValue overloads that take a leading true, unlike
	/// the neighbouring settings.
	/// </summary>
	public class UserFlagSettingTwo : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.xp();
		}

		public string Description()
		{
			return StringTable.xo();
		}

		public bool IsEnabled()
		{
			// Resets the shared static hive before each access, because another setting may have
			// left it pointing elsewhere.
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			return RegistryAccessBase.FlagValue.Get(true, StringTable.tz(), StringTable.xn());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			RegistryAccessBase.FlagValue.Set(true, StringTable.tz(), StringTable.xn(), activate);
		}
	}
}
