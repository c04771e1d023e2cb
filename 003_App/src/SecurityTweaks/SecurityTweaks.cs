/*
 * Declares security and privacy options as subclasses of NorlaRia.Interfaces types. Fifteen derive
 * from TweakAttribute, while FireWallPanell, IEClearPasswordCash and ResetWordSettings derive from
 * ListElement. Every class overrides only UserText and ConsolePrompt with constant strings and
 * keeps no state. DisableUpdateDeviceDriver is the only class with a non-empty ConsolePrompt. In
 * several classes the label is worded the opposite way to the class name, so the label text, not
 * the identifier, shows which way an option reads.
 */
using Microsoft.Win32;
using NorlaRia.Interfaces;

namespace SecurityTweaks
{
	/// <summary>
	/// The class name says Allow, but the label says Disable access, so the two read in opposite
	/// directions.
	/// </summary>
	public class AllowAllUpdateFeatures : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable access to all WU Features."; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// The label begins with Disable, while the class name names only the feature.
	/// </summary>
	public class AutomaticUpdate : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Automatic Windows Vista Updates"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableUpdateDeviceDriver : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Device Driver Search."; }
		}

		public override string ConsolePrompt
		{
			// This is the only non-empty ConsolePrompt in this file; it restates the short label
			// as a longer sentence about when the search prompt appears.
			get { return "Don't prompt for Windows Update device driver search when new hardware is installed"; }
		}
	}

	public class InstallUpdatesOnShutdown : TweakAttribute
	{
		public override string UserText
		{
			get { return "Don't display 'Install Updates on ShutDown'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class FireWallExceptionsDisabled : TweakAttribute
	{
		public override string UserText
		{
			get { return "Don't Allow Firewall Exceptions"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class FireWallEnabled : TweakAttribute
	{
		public override string UserText
		{
			get { return "Firewall Enabled"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// The class ends in Enabled while the label says Disable, the same mismatch as
	/// AllowAllUpdateFeatures.
	/// </summary>
	public class FireWallNotificationsEnabled : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Firewall Notifications"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This class derives from ListElement, not TweakAttribute, even though it sits among the
	/// firewall toggles. In this file, ListElement is the base of the three entries whose labels
	/// name an action (launch, clear, reset) rather than a setting.
	/// </summary>
	public class FireWallPanell : ListElement
	{
		public override string UserText
		{
			get { return "Launch Firewall Panel"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// Unlike the Disable-worded labels above, this label states the enabled condition, matching
	/// its class name.
	/// </summary>
	public class IEEnableAutoComplete : TweakAttribute
	{
		public override string UserText
		{
			get { return "Autocomplete Enabled"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class IEAskToSavePasswords : TweakAttribute
	{
		public override string UserText
		{
			get { return "Ask to Save Passwords"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the second ListElement in this file; its label names a one-off clearing action.
	/// </summary>
	public class IEClearPasswordCash : ListElement
	{
		public override string UserText
		{
			get { return "Clear Passwords Cache"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class IESugestFormPassword : TweakAttribute
	{
		public override string UserText
		{
			get { return "Sugest Form Password"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class IESugestFormItems : TweakAttribute
	{
		public override string UserText
		{
			get { return "Sugest Form Items"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableRegistryTools : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Registry Tools"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableSystemRestore : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable System Restore"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableWindowsHotkeys : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Windows Hotkeys"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class IEEnablePopupBlocker : TweakAttribute
	{
		public override string UserText
		{
			get { return "Enable Popup Blocker"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}	
	
	/// <summary>
	/// This is the third and last ListElement in this file; its label names a reset action.
	/// </summary>
	public class ResetWordSettings : ListElement
	{
		public override string UserText
		{
			get { return "Reset MS Word Settings"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

}
