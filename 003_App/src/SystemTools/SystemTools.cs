/*
 * Declares system administration tools as ListElement subclasses. Each class overrides only
 * UserText and ConsolePrompt with constant strings and keeps no state. Every ConsolePrompt in this
 * file returns string.Empty. Nine of the twenty-six classes carry the Disabled attribute, and they
 * are scattered through the list rather than grouped.
 */
using NorlaRia.Interfaces;

namespace SystemTools
{
	/// <summary>
	/// This is the first of the nine Disabled classes here. The attribute is the only thing that
	/// sets it apart in shape from the unmarked classes.
	/// </summary>
	[Disabled]
	public class AutorizationManager : ListElement
	{
		public override string UserText
		{
			get { return "Autorization Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class CertificationManager : ListElement
	{
		public override string UserText
		{
			get { return "Certification Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// The label says Management while the class name says Manager.
	/// </summary>
	public class ComputerManager : ListElement
	{
		public override string UserText
		{
			get { return "Computer Management"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This class is Disabled; the entries on either side of it are not, so the marked classes
	/// cannot be found by position.
	/// </summary>
	[Disabled]
	public class DefaultsApplications : ListElement
	{
		public override string UserText
		{
			get { return "Defaults Applications"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DeviceManager : ListElement
	{
		public override string UserText
		{
			get { return "Device Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DirectXDiagnostic : ListElement
	{
		public override string UserText
		{
			get { return "DirectX Diagnostic"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class DiskDefragmenter : ListElement
	{
		public override string UserText
		{
			get { return "Disk Defragmenter"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// The class name says Management and the label says Manager, the reverse of ComputerManager.
	/// </summary>
	public class DiskManagement : ListElement
	{
		public override string UserText
		{
			get { return "Disk Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DriverVerificationManager : ListElement
	{
		public override string UserText
		{
			get { return "Driver Verification Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class EventViever : ListElement
	{
		public override string UserText
		{
			get { return "Event Viewer"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class FileServerManagement : ListElement
	{
		public override string UserText
		{
			get { return "File Server Management"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is Disabled here, while FireWallPanell in SecurityTweaks, a separate class with a
	/// firewall label, carries no attribute.
	/// </summary>
	[Disabled]
	public class FirewallManager : ListElement
	{
		public override string UserText
		{
			get { return "Firewall Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// GroupPolicy is Disabled, while PolicyEditor below is not; they are separate classes with
	/// separate labels.
	/// </summary>
	[Disabled]
	public class GroupPolicy : ListElement
	{
		public override string UserText
		{
			get { return "Group Policy"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class IndexingService : ListElement
	{
		public override string UserText
		{
			get { return "Indexing Service"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class LocalUsersGroups : ListElement
	{
		public override string UserText
		{
			get { return "Local Users and Groups"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class PerformanceMonitor : ListElement
	{
		public override string UserText
		{
			get { return "Performance Monitor"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// Unlike GroupPolicy above, this policy entry has no Disabled attribute.
	/// </summary>
	public class PolicyEditor : ListElement
	{
		public override string UserText
		{
			get { return "Policy Editor"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class PrintManagement : ListElement
	{
		public override string UserText
		{
			get { return "Print Management"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class PrivateCharacterEditor : ListElement
	{
		public override string UserText
		{
			get { return "Private Character Editor"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// RegistryEditor is a ListElement entry, separate from the DisableRegistryTools toggle in
	/// SecurityTweaks.
	/// </summary>
	public class RegistryEditor : ListElement
	{
		public override string UserText
		{
			get { return "Registry Editor"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class RemovableStorage : ListElement
	{
		public override string UserText
		{
			get { return "Removable Storage"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// SecurityCenter and SecurityManager below are separate entries with different labels.
	/// </summary>
	public class SecurityCenter : ListElement
	{
		public override string UserText
		{
			get { return "Security Center"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class SecurityManager : ListElement
	{
		public override string UserText
		{
			get { return "Security Manager"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// The label is just Services, shorter than the class name.
	/// </summary>
	public class ServicesManager : ListElement
	{
		public override string UserText
		{
			get { return "Services"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class SharedFolders : ListElement
	{
		public override string UserText
		{
			get { return "Shared Folders"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the last Disabled class here. SecurityTweaks has a separate DisableSystemRestore
	/// toggle that carries no attribute.
	/// </summary>
	[Disabled]
	public class SystemRestore : ListElement
	{
		public override string UserText
		{
			get { return "System Restore"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

}
