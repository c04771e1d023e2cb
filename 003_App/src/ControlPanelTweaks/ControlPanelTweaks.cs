namespace ControlPanelTweaks
{
	public class HideAddHardware : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Add Hardware'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideAddRemovePrograms : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Add or Remove Programs'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideDesktop : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Desktop'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideDisplay : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Display'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideGameControlers : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Game Controllers'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideInrenet : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Internet Options'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideISCSIIndicator : TweakAttribute
	{
		public override string UserText { get { return "Hide 'iSCSI Initiator'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideMouseAndKeyboards : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Mouse' and 'Keyboard'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideNetworkConnections : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Network Connections'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideODBC : TweakAttribute
	{
		public override string UserText { get { return "Hide 'ODBC Data Sources'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HidePeopleNearMe : TweakAttribute
	{
		public override string UserText { get { return "Hide 'People Near Me'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HidePowerManagement : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Power Options'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideRegionalAndLanguageOptions : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Regional and Language Options'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideSecurityCenter : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Security Center'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideSoundAndAudio : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Sounds and Audio Devices'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideSystemProperties : TweakAttribute
	{
		public override string UserText { get { return "Hide 'System'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideTabletPC : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Tablet PC Settings'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideTelephony : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Phone and Modem Options'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideTimeAndDate : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Date and Time'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideWindowsEventsReporting : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Problem Reports and Solutions'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideWindowsFirewall : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Windows Firewall'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideWirelessLink : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Wireless Link'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableAddRemovePrograms : TweakAttribute
	{
		public override string UserText { get { return "Disable 'Add or Remove Programs'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableAddPrograms : TweakAttribute
	{
		public override string UserText { get { return "Disable 'Add New Programs'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableChangeRemovePrograms : TweakAttribute
	{
		public override string UserText { get { return "Disable 'Change or Remove Programs'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class DisableSupportInformation : TweakAttribute
	{
		public override string UserText { get { return "Disable 'Support Information'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableWindowsComponentsWizard : TweakAttribute
	{
		public override string UserText { get { return "Disable 'Windows Components Wizard'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideAddProgramsFromCDROM : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Add a program from CD-ROM or floppy disk'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideAddProgramsFromMicrosoft : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Add programs from Microsoft'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HideAddProgramsFromNetwork : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Add programs from your network'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class DenyAccessToDisplay : TweakAttribute
	{
		public override string UserText { get { return "Deny access to 'Display'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class DisableAnimationSettings : TweakAttribute
	{
		public override string UserText { get { return "Disable animation settings"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class DisableColourScheme : TweakAttribute
	{
		public override string UserText { get { return "Disable changing the colour scheme"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class DisableFontSize : TweakAttribute
	{
		public override string UserText { get { return "Disable changing the font size"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideDisplayAppearance : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Appearance' tab"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideDisplayBackGround : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Desktop Background' tab"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideDisplayDisplaySettings : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Display Settings' tab"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideDisplayScreenSaver : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Screen Saver' tab"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideDisplayThemes : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Themes' tab"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class VistaTurnOnOEM : TweakAttribute
	{
		public override string UserText { get { return "Turn on 'OEM' links"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class VistaTurnOnPerfomanceCenter : TweakAttribute
	{
		public override string UserText { get { return "Turn on 'Performance Information and Tools'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class VistaTurnOnPerfomanceProblems : TweakAttribute
	{
		public override string UserText { get { return "Turn on 'Performance Issues'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideAdministrative : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Administrative' options"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideGeographicLocation : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Geographic Location'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideSelectLanguage : TweakAttribute
	{
		public override string UserText { get { return "Hide 'Select Language'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	[Disabled]
	public class HideUserLocale : TweakAttribute
	{
		public override string UserText { get { return "Hide 'User Locale'"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}
}
