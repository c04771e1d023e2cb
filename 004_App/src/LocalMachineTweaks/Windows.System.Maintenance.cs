using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace LocalMachineTweaks
{
	public class MachineFlagPairSetting : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.we();
		}

		public string Description()
		{
			return StringTable.wd();
		}

		/// <summary>
		/// Only wb is read back, but SetEnabled writes both wb and wc, so wc changing on its own is
		/// not reflected.
		/// </summary>
		public bool IsEnabled()
		{
			RegistryAccessBase.BaseKey = Registry.LocalMachine;
			return RegistryAccessBase.FlagValue.Get(true, StringTable.wa(), StringTable.wb());
		}

		public void SetEnabled(bool activate)
		{
			RegistryAccessBase.BaseKey = Registry.LocalMachine;
			RegistryAccessBase.FlagValue.Set(true, StringTable.wa(), StringTable.wb(), activate);
			// The second flag in the same key is kept in step with the first.
			RegistryAccessBase.FlagValue.Set(true, StringTable.wa(), StringTable.wc(), activate);
		}
	}
}
