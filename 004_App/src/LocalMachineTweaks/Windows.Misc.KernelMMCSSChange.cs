using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace LocalMachineTweaks
{
	public class MachineFlagSettingOne : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.xi();
		}

		public string Description()
		{
			return StringTable.xh();
		}

		/// <summary>
		/// Enabled means the stored number is exactly 0; any other number, including 3, reads as
		/// disabled.
		/// </summary>
		public bool IsEnabled()
		{
			RegistryAccessBase.BaseKey = Registry.LocalMachine;
			return RegistryAccessBase.DwordValue.Get(StringTable.xf(), StringTable.xg()) == 0;
		}

		public void SetEnabled(bool activate)
		{
			// Writes 0 when enabled and 3 when disabled, so turning the setting off writes 3
			// rather than removing the value.
			int num;
			if (activate)
			{
				num = 0;
			}
			else
			{
				num = 3;
			}
			RegistryAccessBase.BaseKey = Registry.LocalMachine;
			RegistryAccessBase.DwordValue.Set(StringTable.xf(), StringTable.xg(), num);
		}
	}
}
