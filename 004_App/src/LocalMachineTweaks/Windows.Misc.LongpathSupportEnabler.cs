using System;
using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace LocalMachineTweaks
{
	/// <summary>
	/// Machine flag whose stored value is the inverse: enabled means the stored number is 0, and
	/// any nonzero value means disabled.
	/// </summary>
	public class InvertedMachineFlagSetting : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.vw();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			RegistryAccessBase.BaseKey = Registry.LocalMachine;
			return !System.Convert.ToBoolean(RegistryAccessBase.DwordValue.Get(StringTable.vu(), StringTable.vv()));
		}

		public void SetEnabled(bool activate)
		{
			// Enabling writes 0 and disabling writes 1.
			int value = System.Convert.ToInt32(!activate);
			RegistryAccessBase.BaseKey = Registry.LocalMachine;
			RegistryAccessBase.DwordValue.Set(StringTable.vu(), StringTable.vv(), value);
		}
	}
}
