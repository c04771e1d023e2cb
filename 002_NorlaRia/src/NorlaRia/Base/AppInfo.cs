using System;
using System.Drawing;
using System.Security.Cryptography;
using System.Timers;
using System.Windows.Forms;


public class AppInfo
{
	public static string ApplicationTitle;

	public static string ApplicationSubtitle;

	public static string CompanyName;

	public static string ProductName;

	public static string ProductEdition;

	public static readonly int BuildVersion;

	public static string WebsiteUrl;

	public static string SupportUrl;

	public static int MajorVersion;

	public static int MinorVersion;

	public static string ContactAddress;

	public static string UpdateUrl;

	public static string FeedbackUrl;

	public static string MailtoUrl;

	public static readonly string LogFolderPath;

	public static string ReleaseChannel;

	public static string LicenseText;

	public static string HelpUrl;

	public static readonly Control HostControl;

	public static readonly Color BlueAccentColor;

	public static readonly Color RedAccentColor;

	public static readonly Color LightBlueColor;

	public static readonly Color LinkTextColor;

	public static readonly Color ShadowColor;

	public static readonly Color BorderColor;

	public static readonly Color LightBackgroundColor;

	public static readonly Color DarkTextColor;

	public static readonly Color VioletAccentColor;

	public static readonly Color TextColor;

	public static readonly Color FormBaseColor;

	public static readonly Color SeparatorColor;

	public static readonly Color HighlightColor;

	public static readonly Color PanelColor;

	public static readonly Color IconColor;

	public static readonly Color SteelBlueColor;

	public static readonly Color MutedBlueColor;

	public static readonly Color ControlDarkColor;

	public static readonly Guid ProductGuid;

	public static string LogFilePath()
	{
		return LogFolderPath + Module.Transform("", 17);
	}

	/// <summary>Folder of the tray monitor's settings, log and cache (009).</summary>
	public static string DataFolder
	{
		get { return System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ContactAddress); }
	}

	public static string CacheFolder
	{
		get { return System.IO.Path.Combine(DataFolder, "Cache"); }
	}

	/// <summary>Tray tooltip and message-box caption (009).</summary>
	public static string StatusText
	{
		get { return ApplicationTitle; }
	}

	// The members the main program (001) reads; a, c, d and the launcher arguments u, w are hidden values.
	public static string Suffix { get { return ApplicationTitle; } }
	public static Color AccentColor { get { return FormBaseColor; } }
	public static Color ak { get { return TextColor; } }
	public static int m { get { return MajorVersion; } }
	public static int n { get { return MinorVersion; } }
	public static int o { get { return BuildVersion; } }
	public static string t { get { return DataFolder; } }
	public static string u = String.Empty;
	public static string w = String.Empty;
	public static Control y { get { return HostControl; } }
	public static bool a;
	public static bool c;
	public static bool d;
	public static string b() { return LogFilePath(); }

	public static string DataFolderPath()
	{
		return LogFolderPath + Module.Transform("", 9);
	}

	static AppInfo()
	{
		ApplicationTitle = Module.Transform("", 19);
		ApplicationSubtitle = Module.Transform("", 19);
		CompanyName = "525";
		ProductName = "0";
		ProductEdition = "0";
		BuildVersion = int.Parse("5") * 100 + int.Parse("2") * 10 + int.Parse("5");
		WebsiteUrl = "575";
		SupportUrl = "0";
		MajorVersion = 9;
		MinorVersion = 1;
		ContactAddress = "NorlaRia";
		UpdateUrl = "525";
		FeedbackUrl = "using spaces to indent is the best way ever";
		MailtoUrl = "http://" + ContactAddress;
		LogFolderPath = System.Environment.GetEnvironmentVariable("APPDATA") + "\\" + ContactAddress;
		ReleaseChannel = "link_updates_web";
		LicenseText = "http://" + ContactAddress + "/";
		HelpUrl = "1";
		HostControl = new Control();
		BlueAccentColor = Color.Blue;
		RedAccentColor = Color.Red;
		LightBlueColor = Color.LightBlue;
		LinkTextColor = Color.Black;
		ShadowColor = Color.Black;
		BorderColor = Color.Black;
		LightBackgroundColor = Color.WhiteSmoke;
		DarkTextColor = Color.Black;
		VioletAccentColor = Color.BlueViolet;
		TextColor = Color.Black;
		FormBaseColor = Color.WhiteSmoke;
		SeparatorColor = Color.Black;
		HighlightColor = Color.Black;
		PanelColor = Color.FromArgb(227, 227, 245);
		IconColor = Color.Black;
		SteelBlueColor = Color.LightSteelBlue;
		MutedBlueColor = Color.FromArgb(100, 111, 131);
		ControlDarkColor = SystemColors.ControlDarkDark;
		ProductGuid = new Guid("{3ED500F4-6E67-4874-A925-CB7C9E7C0B2F}");
	}
}
