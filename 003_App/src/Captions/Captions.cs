/*
 * Defines eighteen caption entries. Each one sends Text() to its own StringTable method. Suffix()
 * returns either an empty string or, for Caption3 alone, a second StringTable lookup. No class
 * holds fields or state, so every call reads from StringTable again and the results depend only on
 * what that table returns. Most captions derive from ResourceEntryBase, but Caption8, Caption11
 * and Caption18 derive from ResourceTableBase, so code that picks entries by base type treats
 * those three differently. Both methods are virtual, so a subclass can replace either string
 * without touching StringTable.
 */
using System.Runtime.CompilerServices;
using Contracts;
using Localization.Tables;
namespace Captions
{
	/// <summary>
	/// Caption1 shows the shape the other captions share: Text() gets the caption from its own
	/// StringTable accessor, and Suffix() adds nothing.
	/// </summary>
	public class Caption1 : ResourceEntryBase
	{
		/// <summary>
		/// SpecialName flags the method in metadata as having a special name; it does not change
		/// what the method returns.
		/// </summary>
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption1Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// Returning an empty string rather than null lets a caller append the suffix without a
			// check, and Text() plus an empty Suffix() is just the caption text.
			return string.Empty;
		}
	}

	public class Caption2 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption2Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption3 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption3Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// This is the one caption with a translatable suffix, taken from
			// StringTable.Caption3Suffix, so its combined output depends on two table entries
			// instead of one.
			return StringTable.Caption3Suffix();
		}
	}

	public class Caption4 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption4Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption5 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption5Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption6 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption6Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption7 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption7Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Unlike most of its neighbours, this caption derives from ResourceTableBase, as do Caption11
	/// and Caption18; its method bodies match those of the ResourceEntryBase captions.
	/// </summary>
	public class Caption8 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption8Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption9 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption9Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption10 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption10Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption11 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption11Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption12 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption12Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption13 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption13Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption14 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption14Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption15 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption15Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption16 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption16Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption17 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption17Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Caption18 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Caption18Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}
}
