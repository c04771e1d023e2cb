/*
 * Declares sixteen heading resources, each returning its localized text from the matching
 * StringTable method and an empty suffix. Every heading derives from ResourceTableBase. Seven of
 * them (Heading1, 4, 7, 11, 12, 13 and 14) also carry the ResourceMarker attribute, which is the
 * only thing that sets them apart in this file. The classes keep no state, so Text() reads
 * StringTable on each call, and both methods are virtual so a subclass can override them.
 */
using System.Runtime.CompilerServices;
using Contracts;
using Localization.Tables;
namespace Headings
{
	/// <summary>
	/// Adding or removing ResourceMarker changes which headings carry the attribute, not the
	/// strings they return; Heading2 and Heading3 below differ from this class only in lacking it
	/// and in the accessor they call.
	/// </summary>
	[ResourceMarker]
	public class Heading1 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			// Nothing is cached here: each call goes straight to StringTable.Heading1Text and
			// returns its result as is.
			return StringTable.Heading1Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// Headings add no suffix, and string.Empty lets a caller join this to Text() without a
			// null check.
			return string.Empty;
		}
	}

	public class Heading2 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading2Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading3 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading3Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Heading4 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading4Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading5 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading5Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading6 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading6Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Heading7 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading7Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading8 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading8Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading9 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading9Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Heading10 ends the unmarked stretch after Heading7 and matches Heading8 and Heading9 line
	/// for line, apart from the StringTable accessor it calls.
	/// </summary>
	public class Heading10 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading10Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Heading11 through Heading14 form an unbroken run of marked headings, while Heading15 and
	/// Heading16 after them are unmarked.
	/// </summary>
	[ResourceMarker]
	public class Heading11 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading11Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Heading12 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading12Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Heading13 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading13Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	[ResourceMarker]
	public class Heading14 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading14Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading15 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading15Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Heading16 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Heading16Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}
}
