/*
 * Wraps fourteen uk accessors as separate classes that all derive from
 * __n5feceb66ffc86f38d952786c.ResourceTableBase and expose the same pair of members. Value
 * forwards one call to a distinct uk accessor and hands its result back unchanged, while Fallback
 * returns string.Empty. The classes hold no fields and never call one another. Only the shared
 * base type links them, plus the __n24b87ddf867e1d7c2e001e80 attribute that five of them carry.
 */
using __n5feceb66ffc86f38d952786c;
using Localization.Tables;

namespace Headings
{
	/// <summary>
	/// Like every class here it has no constructor or state, so all instances behave alike and
	/// Value's result depends only on what uk.в returns at call time.
	/// </summary>
	public class LocalizedText01 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		/// <summary>
		/// The SpecialName attribute sets the special-name flag on this method in metadata; it does
		/// not change what the body returns.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            // There is no caching and no null check: each call invokes the accessor again, so a
            // changed or null result from it reaches the caller as is.
            return uk.в();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Returns string.Empty rather than null, so callers can read Length or concatenate
			// without a guard; it does not consult Value.
			return string.Empty;
		}
	}

	/// <summary>
	/// One of five classes in this file marked with __n24b87ddf867e1d7c2e001e80 (02, 10, 12, 13 and
	/// 14); the attribute does not alter the bodies below, which match the unmarked classes.
	/// </summary>
	[__n24b87ddf867e1d7c2e001e80]
	public class LocalizedText02 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.б();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText03 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.а();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText04 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Я();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText05 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ю();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText06 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Э();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText07 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ь();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText08 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ы();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText09 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ъ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Carries the same attribute as LocalizedText02, while its neighbours LocalizedText09 and
	/// LocalizedText11 do not.
	/// </summary>
	[__n24b87ddf867e1d7c2e001e80]
	public class LocalizedText10 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Щ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText11 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ш();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	[__n24b87ddf867e1d7c2e001e80]
	public class LocalizedText12 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// hrr is the only accessor in this file whose name is longer than one letter; it
			// differs by one letter from uk.hnr, which LocalizedText80 in Set6 forwards.
			return uk.hrr();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	[__n24b87ddf867e1d7c2e001e80]
	public class LocalizedText13 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ц();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	[__n24b87ddf867e1d7c2e001e80]
	public class LocalizedText14 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ч();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}
}
