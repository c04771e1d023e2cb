/*
 * Exposes six uk accessors as LocalizedText27 to LocalizedText32. Each is a ResourceEntryBase
 * subclass whose Value returns one accessor's string unchanged and whose Fallback returns
 * string.Empty.
 */
using __n5feceb66ffc86f38d952786c;
using Localization.Tables;

namespace Localization.Set3
{
	/// <summary>
	/// Holds no fields and has no constructor, so instances are interchangeable and Value depends
	/// only on uk.К.
	/// </summary>
	public class LocalizedText27 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// A null from the accessor is not replaced by Fallback; the two methods are
			// independent, and the caller chooses between them.
			return uk.К();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// A constant empty result, the same in all six classes.
			return string.Empty;
		}
	}

	public class LocalizedText28 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Й();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText29 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.И();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText30 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.З();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText31 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ж();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText32 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Е();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}
}
