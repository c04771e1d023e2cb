using aa;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using v;
using E;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace Behavior
{
	/// <summary>
	/// Holds a string state through DefaultValueSetting rather than a number; enabled means it
	/// equals StringTable.ur() exactly.
	/// </summary>
	[RegistryBacked]
	public class ComparedStringSetting : RegistryAccessBase, IRegistryOption
	{
		string IBooleanTweaker.Name => Label();
		string IBooleanTweaker.Description => Description();
		bool IBooleanTweaker.Value { get => IsEnabled(); set => SetEnabled(value); }
		
		public string Label()
		{
			return StringTable.xe();
		}

		public string Description()
		{
			return null;
		}

		public bool IsEnabled()
		{
			using (DefaultValueSetting aeroTransparency = new DefaultValueSetting(StringTable.xd()))
			{
				// Compared as text with case sensitivity, since the last argument is false, so a
				// value in different case reads as disabled.
				if (Operators.CompareString(aeroTransparency.Get(), StringTable.ur(), false) == 0)
				{
					return true;
				}
				return false;
			}
		}
		
		public void SetEnabled(bool activate)
		{
			// Always writes one of two fixed strings, ur when enabled and up otherwise.
			using (DefaultValueSetting aeroTransparency = new DefaultValueSetting(StringTable.xd()))
			{
				if (activate)
				{
					aeroTransparency.Set(StringTable.ur());
					return;
				}
				aeroTransparency.Set(StringTable.up());
			}
		}
	}
}
