/*
 * Declares Start Menu options as subclasses of NorlaRia.Interfaces types, each overriding UserText
 * and ConsolePrompt with constant strings and keeping no state. Most derive from TweakAttribute.
 * ResortStartMenu derives from ListElement, and StartMenuSpeed derives from NumericValue, which
 * also overrides Minimum, Maximum and LargeChange. Six classes carry the Disabled attribute:
 * HideGames and five search-related classes near the end. Every ConsolePrompt in this file returns
 * string.Empty.
 */
using Microsoft.Win32;
using NorlaRia.Interfaces;

namespace StartMenuTweaks
{
	/// <summary>
	/// Each TweakAttribute subclass from here to ShowAdminTools has the same two-member shape; only
	/// the label string changes.
	/// </summary>
	public class CascadeControlPanel : TweakAttribute
	{
		public override string UserText
		{
			get { return "Cascade 'Control Panel'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class ClearRecentItemsOnExit : TweakAttribute
	{
		public override string UserText
		{
			get { return "Clear 'Recent Items' on Shut Down"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableDragAndContextMenu : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable drag-and-drop and context menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableInteligentMenu : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable personalized menus"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableStartButtonBaloons : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Start Button baloons"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableStartMenuBaloons : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Start Menu baloons"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class DisableStartMenuSubfolders : TweakAttribute
	{
		public override string UserText
		{
			get { return "Disable Start Menu subfolders"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class EnableStartMenuScroll : TweakAttribute
	{
		public override string UserText
		{
			get { return "Enable Start Menu scrolling"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideControlPanel : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Control Panel'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideFavourites : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Favourites'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// HideGames is the only Hide class marked Disabled. The attribute is the only difference in
	/// shape between it and the other Hide classes.
	/// </summary>
	[Disabled]
	public class HideGames : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Games'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideHelpPanel : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Help and Support'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideLogoff : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Log Off'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideMuzicFolder : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Music'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This label drops the My prefix that the class name keeps; HideMyDocuments and
	/// HideMuzicFolder do the same.
	/// </summary>
	public class HideMyComputer : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Computer'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideMyDocuments : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Documents'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideNetworkFolder : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Network'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the only Hide label without quotes around the item name.
	/// </summary>
	public class HidePictures : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide Pictures"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HidePrinter : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Printer and Fax'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HideRun : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Run'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class HighlightNewPrograms : TweakAttribute
	{
		public override string UserText
		{
			get { return "Highlight New Programs"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class RemoveAllPorgams : TweakAttribute
	{
		public override string UserText
		{
			get { return "Remove 'All Programs'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class RemoveFrequentPorgams : TweakAttribute
	{
		public override string UserText
		{
			get { return "Remove 'Frequent Programs' list"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class RemovePinnedPorgams : TweakAttribute
	{
		public override string UserText
		{
			get { return "Remove 'Pinned Programs' list"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// HideShutdown sits among the Remove classes but follows the Hide naming and label style.
	/// </summary>
	public class HideShutdown : TweakAttribute
	{
		public override string UserText
		{
			get { return "Hide 'Shut Down'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	public class RemoveUserFolder : TweakAttribute
	{
		public override string UserText
		{
			get { return "Remove User name from Start Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the only Show option in the file; the other TweakAttribute labels hide, remove,
	/// disable, cascade, clear, highlight or enable.
	/// </summary>
	public class ShowAdminTools : TweakAttribute
	{
		public override string UserText
		{
			get { return "Show 'Administrative Tools'"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}

	}

	/// <summary>
	/// This is the first of five consecutive search-related classes marked Disabled. Together with
	/// HideGames, they make up the six Disabled classes in this file.
	/// </summary>
	[Disabled]
	public class DontSearchCommunications : TweakAttribute
	{
		public override string UserText
		{
			get { return "Prevent searching Communications"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class DontSearchFavHistory : TweakAttribute
	{
		public override string UserText
		{
			get { return "Don't search favourites and Internet History"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class DontSearchFiles : TweakAttribute
	{
		public override string UserText
		{
			get { return "Don't search files"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	[Disabled]
	public class DontSearchPrograms : TweakAttribute
	{
		public override string UserText
		{
			get { return "Don't search programs"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the last of the Disabled group; the classes after it carry no attribute.
	/// </summary>
	[Disabled]
	public class RemoveSearchComputer : TweakAttribute
	{
		public override string UserText
		{
			get { return "Remove 'Search Computer' link"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the only ListElement in this file; its label names a one-time action, like the
	/// ListElement classes in the other files.
	/// </summary>
	public class ResortStartMenu : ListElement
	{
		public override string UserText
		{
			get { return "Resort Start Menu"; }
		}

		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

	/// <summary>
	/// This is the only NumericValue subclass in the document. Besides the two strings, it
	/// overrides the lower bound, the upper bound and the step size.
	/// </summary>
	public class StartMenuSpeed : NumericValue
	{
		public override string UserText
		{
			get { return "Start Menu Speed"; }
		}

		/// <summary>
		/// With Minimum at 0, this upper bound gives a span of 1000 units.
		/// </summary>
		public override int Maximum
		{
			get { return 1000; }
		}

		public override int Minimum
		{
			get { return 0; }
		}

		/// <summary>
		/// A step of 100 over the range 0 to 1000 means ten LargeChange steps take the value from
		/// Minimum to Maximum: 0, 100, 200, and so on up to 1000.
		/// </summary>
		public override int LargeChange
		{
			get { return 100; }
		}

		/// <summary>
		/// Even for this numeric setting, ConsolePrompt returns string.Empty like the rest of the
		/// file.
		/// </summary>
		public override string ConsolePrompt
		{
			get { return string.Empty; }
		}
	}

}
