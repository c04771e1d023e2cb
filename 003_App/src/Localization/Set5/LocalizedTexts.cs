/*
 * Exposes six uk accessors as LocalizedText36 to LocalizedText41. Each class's Value returns its
 * accessor's string unchanged, and Fallback returns string.Empty; the classes share no state.
 */
using __n5feceb66ffc86f38d952786c;
using Localization.Tables;

namespace Localization.Set5
{
	/// <summary>
	/// Derives from ResourceEntryBase as resolved by the using directives; a further subclass can
	/// override either virtual member.
	/// </summary>
	public class LocalizedText36 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            // The result passes through untouched, including an empty or null string from the
            // accessor.
            return uk.Б();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Same constant as every other Fallback in this set.
			return string.Empty;
		}
	}

	public class LocalizedText37 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            return uk.А();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText38 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            return uk.Џ();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText39 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            return uk.Ў();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText40 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            return uk.Ќ();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText41 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            // Like its siblings it calls a different accessor, so no two classes in this set draw
            // on the same source.
            return uk.Ћ();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}
}
