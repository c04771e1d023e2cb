namespace SecurityTweaks
{
	public class Disable83NameCreationOnNTFS : TweakAttribute
	{
		public override string UserText { get { return "Disable 8.3 name creation on NTFS"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableNTFSLastAccessTimeStamp : TweakAttribute
	{
		public override string UserText { get { return "Disable NTFS last access time stamp"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableWindowsFileProtection : TweakAttribute
	{
		public override string UserText { get { return "Disable Windows File Protection"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HDBootDefrag : TweakAttribute
	{
		public override string UserText { get { return "Defragment boot files at startup"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class HDClearPagefileOnShutdown : TweakAttribute
	{
		public override string UserText { get { return "Clear page file on Shut Down"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class OptimizeHardDriveWhenIdle : TweakAttribute
	{
		public override string UserText { get { return "Optimize hard drive when idle"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}

	public class DisableTaskbarContextMenu : TweakAttribute
	{
		public override string UserText { get { return "Disable Taskbar context menu"; } }
		public override string ConsolePrompt { get { return string.Empty; } }
	}
}
