using System;
using aa;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace ThrottleTweaks
{
	public class ThrottleLimitSetting : RegistryAccessBase, IIntervalSetting
	{
		string IIntervalSelecter.Name => Label();
		string IIntervalSelecter.Description => Description();
		int IIntervalSelecter.Value { get => ThrottleValue(); set => SetThrottleValue(value); }
		int IIntervalSelecter.MaxVal => HighValue();
		int IIntervalSelecter.MinVal => LowValue();
		int IIntervalSelecter.Step => MediumValue();
		
		public string Label()
		{
			return StringTable.wt();
		}

		public string Description()
		{
			return null;
		}

		/// <summary>
		/// A string-stored number; when the stored text equals StringTable.vn() the timeout reads
		/// as 5000.
		/// </summary>
		public int ThrottleValue()
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			string s = RegistryAccessBase.StringValue.Get(StringTable.wn(), StringTable.ws());
			if (s == StringTable.vn())
			{
				return 5000;
			}
			// Any other non-numeric text makes Convert.ToInt32 throw, because only that one text
			// is mapped.
			return Convert.ToInt32(s);
		}

		public void SetThrottleValue(int level)
		{
			RegistryAccessBase.BaseKey = Registry.CurrentUser;
			// Stored as decimal text, not a number; for example 2000 is written as "2000".
			RegistryAccessBase.StringValue.Set(StringTable.wn(), StringTable.ws(), level.ToString());
		}

		/// <summary>
		/// The control offers values from 1000 to 21000, with 2000 as its middle mark.
		/// </summary>
		public int HighValue()
		{
			return 21000;
		}

		public int LowValue()
		{
			return 1000;
		}

		public int MediumValue()
		{
			return 2000;
		}
	}
}
