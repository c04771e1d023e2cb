using System;
using aa;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using v;
using __n5feceb66ffc86f38d952786c;

namespace LocalMachineTweaks
{
	public partial class CombinedMachineFlagSetting : RegistryAccessBase, IRegistryOption
	{
		
		public string Label()
		{
			return StringTable.wm();
		}

		public string Description()
		{
			return StringTable.wl();
		}

		/// <summary>
		/// State comes from two keys, wk and wf. Each helper either sets a flag (firstKeyNonZero,
		/// secondKeyNonZero) when both wg and wh are nonzero, or returns true when a zeroed value
		/// has its partner set to 3.
		/// </summary>
		public bool IsEnabled()
		{
			bool result;
			firstKeyNonZero = false;
			secondKeyNonZero = false;
			// Called once for their side effect of setting firstKeyNonZero and secondKeyNonZero;
			// the return values are ignored here and are asked for again below.
			this.IsFirstKeyMarked();
			this.IsSecondKeyMarked();
			// With both flags set, no value in either key is zero, so the setting counts as
			// disabled.
			if (firstKeyNonZero && secondKeyNonZero)
			{
				result = false;
			}
			else if (firstKeyNonZero && this.IsSecondKeyMarked())
			{
				result = true;
			}
			else if (this.IsFirstKeyMarked() && secondKeyNonZero)
			{
				result = true;
			}
			else if (this.IsFirstKeyMarked() && this.IsSecondKeyMarked())
			{
				result = true;
			}
			else
			{
				result = false;
			}
			return result;
		}
		
		/// <summary>
		/// Enabling writes 3 to wi when wg is 0, otherwise to wj when wh is 0; a key with neither
		/// at zero gets no write.
		/// </summary>
		public void SetEnabled(bool activate)
		{
			try
			{
				if (activate)
				{
					RegistryAccessBase.OpenedKey = Registry.LocalMachine.OpenSubKey(StringTable.wk(), true);
					if (Operators.ConditionalCompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wg()), 0, false))
					{
						RegistryAccessBase.OpenedKey.SetValue(StringTable.wi(), 3);
					}
					else if (Operators.ConditionalCompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wh()), 0, false))
					{
						RegistryAccessBase.OpenedKey.SetValue(StringTable.wj(), 3);
					}
					// The same rule is applied again to the second key, wf, on its own.
					RegistryAccessBase.OpenedKey = Registry.LocalMachine.OpenSubKey(StringTable.wf(), true);
					if (Operators.ConditionalCompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wg()), 0, false))
					{
						RegistryAccessBase.OpenedKey.SetValue(StringTable.wi(), 3);
					}
					else if (Operators.ConditionalCompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wh()), 0, false))
					{
						RegistryAccessBase.OpenedKey.SetValue(StringTable.wj(), 3);
					}
				}
				else
				{
					// Disabling deletes both marker values from both keys; with false as the
					// second argument, a missing value raises no error.
					RegistryAccessBase.OpenedKey = Registry.LocalMachine.OpenSubKey(StringTable.wk(), true);
					RegistryAccessBase.OpenedKey.DeleteValue(StringTable.wi(), false);
					RegistryAccessBase.OpenedKey.DeleteValue(StringTable.wj(), false);
					RegistryAccessBase.OpenedKey = Registry.LocalMachine.OpenSubKey(StringTable.wf(), true);
					RegistryAccessBase.OpenedKey.DeleteValue(StringTable.wi(), false);
					RegistryAccessBase.OpenedKey.DeleteValue(StringTable.wj(), false);
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
		}
		
		/// <summary>
		/// Reads the wk key. It returns true only when wg is 0 with wi at 3, or wh is 0 with wj at
		/// 3. A missing wi or wj counts as 0.
		/// </summary>
		private bool IsFirstKeyMarked()
		{
			bool result = false;
			try
			{
				RegistryAccessBase.OpenedKey = Registry.LocalMachine.OpenSubKey(StringTable.wk());
				if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wg()), 0, false), Operators.CompareObjectNotEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wh()), 0, false))))
				{
					// Only the flag is set on this path; the method still returns false.
					firstKeyNonZero = true;
				}
				else
				{
					if (!Conversions.ToBoolean(Operators.OrObject(Operators.AndObject(Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wg()), 0, false), Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wi(), 0), 3, false)), Operators.AndObject(Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wh()), 0, false), Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wj(), 0), 3, false)))))
					{
						return false;
					}
					return true;
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			return result;
		}
		
		/// <summary>
		/// Does the same check as the method above, but on the wf key, and sets secondKeyNonZero
		/// instead of firstKeyNonZero.
		/// </summary>
		private bool IsSecondKeyMarked()
		{
			bool result = false;
			try
			{
				RegistryAccessBase.OpenedKey = Registry.LocalMachine.OpenSubKey(StringTable.wf());
				if (Conversions.ToBoolean(Operators.AndObject(Operators.CompareObjectNotEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wg()), 0, false), Operators.CompareObjectNotEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wh()), 0, false))))
				{
					secondKeyNonZero = true;
				}
				else
				{
					if (!Conversions.ToBoolean(Operators.OrObject(Operators.AndObject(Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wg()), 0, false), Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wi(), 0), 3, false)), Operators.AndObject(Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wh()), 0, false), Operators.CompareObjectEqual(RegistryAccessBase.OpenedKey.GetValue(StringTable.wj(), 0), 3, false)))))
					{
						return false;
					}
					return true;
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			return result;
		}
	}
}
