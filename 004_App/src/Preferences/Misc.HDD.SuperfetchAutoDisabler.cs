using System;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace Preferences
{
	[RegistryBacked]
	public partial class RegistryOptionGroup : __necc2853c85e37f5544d87b8c
	{
		
		/// <summary>
		/// Builds the three mutually exclusive choices for one machine value; each option writes
		/// its own number to the same value, so selecting one replaces the others.
		/// </summary>
		public RegistryOptionGroup()
		{
			// The array order sets the order the choices appear in: the two-valued option first,
			// then one, then zero.
			options = new IRegistryOption[]
			{
				new RegistryOptionGroup.DwordTwoSetting(), 
				new RegistryOptionGroup.DwordOneSetting(), 
				new RegistryOptionGroup.DwordZeroSetting()
			};
		}
		
		public string Label()
		{
			return StringTable.ya();
		}

		public string Description()
		{
			return null;
		}
		
		public IRegistryOption[] Options()
		{
			return options;
		}
		
		private class DwordOneSetting : IRegistryOption
		{
			string IBooleanTweaker.Name => Label();
			string IBooleanTweaker.Description => Description();
			bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
			
			public string Label()
			{
				return StringTable.xz();
			}
			
			public string Description()
			{
				return null;
			}
			
			public bool IsEnabled()
			{
				// CreateSubKey opens the key or creates it if absent, so reading state can create
				// an empty key under the machine hive and needs write access there.
				using (RegistryKey registryKey = Registry.LocalMachine.CreateSubKey(StringTable.xu()))
				{
					// When the value is missing the StringTable.xw() default is converted instead,
					// so which choice reads as active on a fresh machine depends on that default.
					object value = registryKey.GetValue(StringTable.xv(), StringTable.xw());
					return Convert.ToInt32(value) == 1;
				}
			}
			
			/// <summary>
			/// Only activation writes; passing false leaves the value unchanged, because turning
			/// off one choice is done by selecting another.
			/// </summary>
			public void SetEnabled(bool activate)
			{
				if (activate)
				{
					using (RegistryKey registryKey = Registry.LocalMachine.CreateSubKey(StringTable.xu()))
					{
						registryKey.SetValue(StringTable.xv(), 1);
					}
				}
			}
		}
		
		private class DwordTwoSetting : IRegistryOption
		{
			string IBooleanTweaker.Name => Label();
			string IBooleanTweaker.Description => Description();
			bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
			
			public string Label()
			{
				return StringTable.xy();
			}
			
			
			public string Description()
			{
				return null;
			}
			
			public bool IsEnabled()
			{
				using (RegistryKey registryKey = Registry.LocalMachine.CreateSubKey(StringTable.xu()))
				{
					// Matches only the exact number 2; any other stored number leaves all three
					// choices reading as inactive.
					return Convert.ToInt32(registryKey.GetValue(StringTable.xv(), StringTable.xw())) == 2;
				}
			}
			
			public void SetEnabled(bool activate)
			{
				if (activate)
				{
					using (RegistryKey registryKey = Registry.LocalMachine.CreateSubKey(StringTable.xu()))
					{
						registryKey.SetValue(StringTable.xv(), 2);
					}
				}
			}
		}
		
		private class DwordZeroSetting : IRegistryOption
		{
			string IBooleanTweaker.Name => Label();
			string IBooleanTweaker.Description => Description();
			bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
			
			public string Label()
			{
				return StringTable.xx();
			}
			
			public string Description()
			{
				return null;
			}
			
			public bool IsEnabled()
			{
				using (RegistryKey registryKey = Registry.LocalMachine.CreateSubKey(StringTable.xu()))
				{
					return Convert.ToInt32(registryKey.GetValue(StringTable.xv(), StringTable.xw())) == 0;
				}
			}
			
			public void SetEnabled(bool activate)
			{
				if (activate)
				{
					using (RegistryKey registryKey = Registry.LocalMachine.CreateSubKey(StringTable.xu()))
					{
						registryKey.SetValue(StringTable.xv(), 0);
					}
				}
			}
		}
	}
}
