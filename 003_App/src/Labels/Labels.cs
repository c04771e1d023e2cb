/*
 * Defines seven label resources whose Text() forwards to a StringTable method for each label.
 * Label1 is the only one with a translatable suffix, and Label3 is the only one derived from
 * ResourceGroupBase rather than ResourceEntryBase.
 */
using System.Runtime.CompilerServices;
using Contracts;
using Localization.Tables;
namespace Labels
{
	public class Label1 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label1Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// Label1's suffix comes from StringTable.Label1Suffix, so a caller combining Text()
			// and Suffix() gets two table entries here, against the text alone for the other
			// labels.
			return StringTable.Label1Suffix();
		}
	}

	public class Label2 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label2Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// This label has the same members as the others but sits under ResourceGroupBase.
	/// </summary>
	public class Label3 : ResourceGroupBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label3Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Label4 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label4Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Label5 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label5Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Label6 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label6Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Label7 : ResourceEntryBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Label7Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}
}
