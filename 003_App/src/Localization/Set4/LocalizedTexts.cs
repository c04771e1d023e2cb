/*
 * Wraps three uk accessors, Д, Г and В, as ResourceEntryBase subclasses whose Value forwards the
 * call and whose Fallback returns string.Empty.
 */
using __n5feceb66ffc86f38d952786c;
using Localization.Tables;

namespace Localization.Set4
{
	public class LocalizedText33 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            // Forwarded without change or caching, so each call reads the accessor again.
            return uk.Д();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Empty, not null, so callers need no guard.
			return string.Empty;
		}
	}

	public class LocalizedText34 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            return uk.Г();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText35 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
            return uk.В();
        }

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}
}
