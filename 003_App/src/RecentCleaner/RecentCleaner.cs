/*
 * Declares eleven cleanup actions, each a ListElement subclass whose only members are UserText and
 * ConsolePrompt overrides returning constant strings. Every ConsolePrompt in this file returns
 * string.Empty, so none of these classes supplies prompt text. None of them holds fields or state,
 * and the properties can be read in any order.
 */
using Microsoft.Win32;
using System.IO;
using NorlaRia.Interfaces;

namespace RecentCleaner
{
	/// <summary>
	/// Every class below has this same shape: UserText returns the label and ConsolePrompt returns
	/// string.Empty. A new cleanup entry follows the same pattern under a new class name.
	/// </summary>
	public class CleanRealPlayerFileMenu : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'RealPlayer' recent File Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class CleanRecentDocumentList : ListElement
	{
		public override string UserText
		{
			get { return "Clean Recent Document List"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// The class name says FileMenu, but the label covers all temporary folders.
	/// </summary>
	public class CleanTempFileMenu : ListElement
	{
		public override string UserText
		{
			get { return "Clean all Temporary Folders"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This class and CleanWinZipSendTo share a prefix, but their labels name different menus: the
	/// recent File menu here and the Extract To menu there.
	/// </summary>
	public class CleanWinZipFileMenu : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'WinZip' recent File Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This label empties a bin rather than a recent-items list, yet the class still derives from
	/// ListElement like the rest of this file.
	/// </summary>
	public class CleanRecycleBin : ListElement
	{
		public override string UserText
		{
			get { return "Empty Recycle Bin"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class CleanDAFileMenu : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'Download Accelerator' recent File Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class CleanIEWebAddresses : ListElement
	{
		public override string UserText
		{
			get { return "Clean Internet All Typed Web Addresses"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}


	public class CleanMPFileMenu : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'Media Player' recent File Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class CleanRunMenuItems : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'Run Menu'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is a separate class from CleanWinZipFileMenu, with its own label for the Extract To
	/// menu.
	/// </summary>
	public class CleanWinZipSendTo : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'WinZip' 'Extract To...' Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}
	public class CleanWordPadFileMenu : ListElement
	{
		public override string UserText
		{
			get { return "Clean Items from 'WordPad' recent File Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}
}
