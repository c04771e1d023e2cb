/*
 * Forwards twelve uk accessors through LocalizedText15 to LocalizedText26, and each class derives
 * from ResourceEntryBase as resolved by the two using directives. Value returns the accessor's
 * string as is on every call, and Fallback returns string.Empty without consulting Value. None of
 * the classes holds state or refers to another.
 */
using __n5feceb66ffc86f38d952786c;
using Localization.Tables;

namespace Localization.Set2
{
	/// <summary>
	/// Both members are virtual, so a subclass can replace either one on its own; nothing here
	/// makes Fallback stand in when Value fails.
	/// </summary>
	public class LocalizedText15 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Each call goes straight to uk.Ф with no arguments, so the result is whatever that
			// accessor yields at that moment.
			return uk.Ф();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Empty string, never null, for every instance.
			return string.Empty;
		}
	}

	public class LocalizedText16 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.У();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText17 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Т();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText18 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.С();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText19 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Р();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText20 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.П();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText21 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.О();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText22 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Н();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText23 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.М();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText24 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// uk.hnm is also returned by LocalizedText85 in Set6, so the two classes yield the
			// same string; changing the accessor in one class does not change the other.
			return uk.hnm();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText25 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Shares uk.hnk with LocalizedText87 in Set6; keep the pairing in mind when
			// retargeting either class.
			return uk.hnk();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText26 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Last class of the set; like the rest it returns the accessor's result without
			// modification.
			return uk.Л();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}
}
