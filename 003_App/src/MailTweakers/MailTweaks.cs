/*
 * Declares the mail options as small classes built on NorlaRia.Interfaces types: six derive from
 * TweakAttribute and one from StringValue. Each class overrides only UserText and ConsolePrompt,
 * and both return constant strings. The classes have no fields and keep no state, so the
 * properties can be read in any order and any number of times. Only OutlookInTray returns a
 * non-empty ConsolePrompt; every other class returns string.Empty, not null.
 */
using Microsoft.Win32;
using System.Windows.Forms;
using NorlaRia.Interfaces;

namespace MailTweakers
{
	public class OutlookInTray : TweakAttribute
	{


		public override string UserText
		{
			get { return "Minimize Outlook XP/2003/2007 to System Tray"; }
		}

		public override string ConsolePrompt
		{
			// This is the only non-empty ConsolePrompt in this file, and it is a full sentence
			// rather than a short label.
			get { return "If set then Outlook will go System Tray on minimize."; }
		}
	}

	public class OutlookTodayPageEnabled : TweakAttribute
	{
		public override string UserText
		{
			// The label says Disable while the class name ends in Enabled, so the two read in
			// opposite directions.
			get { return "Disable Outlook Today Page"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the only StringValue subclass here; every other class in this file derives from
	/// TweakAttribute.
	/// </summary>
	public class OutlookTodayPageLocation : StringValue
	{
		public override string UserText
		{
			get { return "Change the location of Outlook 'Today' Page"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class AccountChanes : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable account-changes in Windows Mail"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HttpInWindowsMail : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disbale HTTP tags in Windows Mail"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class WinMailBlockExeAtach : TweakAttribute
	{
		public override string UserText
		{
			get { return "Block Executable Atachments"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class WinMailSplashScreen : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Windows Mail splash screen"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

}
