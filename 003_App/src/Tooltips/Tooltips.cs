/*
 * Defines thirty-four tooltip resources that forward Text() to per-tooltip StringTable methods and
 * return an empty Suffix(). Tooltip1 through Tooltip32 derive from ResourceEntryBase, Tooltip33
 * from ResourceTableBase, and Tooltip34 from RangeResourceEntryBase, which adds three virtual
 * length accessors with fixed values. Tooltip11 and Tooltip28 through Tooltip32 carry
 * ResourceMarker. None of the classes stores state, so each call re-reads StringTable or returns a
 * constant, and subclasses can change any value by overriding the virtual methods.
 */
using System.Runtime.CompilerServices;
using Contracts;
using Localization.Tables;
namespace Tooltips
{
	/// <summary>
	/// Tooltip1 is the model for the ResourceEntryBase tooltips: the number in the class name
	/// matches the StringTable accessor, and among the unmarked ones only that accessor differs.
	/// </summary>
	public class Tooltip1 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip1Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// An empty suffix keeps Text() plus Suffix() equal to the tooltip text, with no null
			// handling needed.
			return string.Empty;
		}
	}

	public class Tooltip2 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip2Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip3 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip3Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip4 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip4Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip5 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip5Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip6 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip6Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip7 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip7Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip8 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip8Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip9 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip9Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip10 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip10Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Tooltip11 is the only marked tooltip before the Tooltip28 to Tooltip32 run; the attribute
	/// sits on the class and leaves its methods as they are.
	/// </summary>
	[ResourceMarker]
	public class Tooltip11 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip11Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip12 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip12Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip13 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip13Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip14 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip14Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip15 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip15Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip16 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip16Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip17 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip17Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip18 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip18Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip19 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip19Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip20 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip20Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip21 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip21Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip22 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip22Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip23 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip23Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip24 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip24Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip25 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip25Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip26 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip26Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Tooltip27 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip27Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Tooltip28 through Tooltip32 are marked one after another, so a tooltip added within these
	/// numbers without ResourceMarker would be the first unmarked one in that run.
	/// </summary>
	[ResourceMarker]
	public class Tooltip28 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip28Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Tooltip29 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip29Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Tooltip30 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip30Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Tooltip31 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip31Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Tooltip32 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip32Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// This tooltip alone derives from ResourceTableBase, the base the headings and messages use,
	/// while keeping the same Text() and Suffix() pair.
	/// </summary>
	public class Tooltip33 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip33Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Tooltip34 is the only range-based tooltip: besides text and suffix, it reports a minimum, a
	/// maximum and a default length through virtual methods with constant results.
	/// </summary>
	public class Tooltip34 : RangeResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Tooltip34Text();
		}

		/// <summary>
		/// This returns the same constant on every call, so overriding it in a subclass is the way
		/// to give another type different bounds.
		/// </summary>
		[SpecialName]
		public virtual int MaxLength()
		{
			// The upper bound of 1000, with the lower bound of 0 below, gives a span of 1000. An
			// override that dropped it under DefaultLength's 100 would put the default above the
			// maximum.
			return 1000;
		}

		[SpecialName]
		public virtual int MinLength()
		{
			// A minimum of 0 lets an empty value fall within the bounds, so this lower bound sets
			// no length requirement.
			return 0;
		}

		[SpecialName]
		public virtual int DefaultLength()
		{
			// The default of 100 is one tenth of the maximum. Keeping MinLength() ≤
			// DefaultLength() ≤ MaxLength() leaves it inside the bounds, which with the current
			// values is 0 ≤ 100 ≤ 1000.
			return 100;
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// Like the other tooltips it has no suffix, so the three length methods are its only
			// extra output.
			return string.Empty;
		}
	}
}
