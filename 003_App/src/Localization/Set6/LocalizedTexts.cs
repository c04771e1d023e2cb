/*
 * Forwards forty-nine uk accessors through LocalizedText42 to LocalizedText90, one accessor per
 * class, and no two classes in this file call the same one. Every class has the same shape: Value
 * returns the accessor's string unchanged on each call, and Fallback returns string.Empty. Most
 * classes derive from ResourceEntryBase as resolved by the using directives. LocalizedText55
 * instead derives from __n5feceb66ffc86f38d952786c.ResourceTableBase, LocalizedText62 and
 * LocalizedText63 name __n5feceb66ffc86f38d952786c.ResourceEntryBase explicitly, and
 * LocalizedText68 derives from __n5feceb66ffc86f38d952786c.__n2e45f50a2d75e87d78972136.
 */
using __n5feceb66ffc86f38d952786c;
using Localization.Tables;

namespace Localization.Set6
{
	/// <summary>
	/// Has no fields, constructor or shared state; each instance's output depends only on the
	/// accessor it calls.
	/// </summary>
	public class LocalizedText42 : ResourceEntryBase
	{
		/// <summary>
		/// SpecialName marks the method with the special-name metadata flag; the body and its
		/// return value are unaffected.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Returned without caching, trimming or a null check, so every call reflects the
			// accessor's current result.
			return uk.Њ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Returns string.Empty, never null, whatever Value yields.
			return string.Empty;
		}
	}

	public class LocalizedText43 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Љ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText44 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// The accessor is called with no argument, so the class cannot pick a different string
			// per call.
			return uk.Ј();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText45 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// The method is virtual and not sealed, so deeper subclasses can still change the
			// returned text.
			return uk.Ї();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText46 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.І();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// A derived class can return a different string by overriding Value without touching uk;
	/// Fallback stays empty unless it is overridden too.
	/// </summary>
	public class LocalizedText47 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ѕ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText48 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// A subclass that overrides this method replaces the uk.Є lookup entirely, and
			// Fallback is unaffected.
			return uk.Є();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText49 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ѓ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText50 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.Ђ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText51 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Each call invokes uk.Ё again, so two calls can return different strings if the
			// accessor's result changes between them.
			return uk.Ё();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText52 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.ώ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText53 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.ύ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText54 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// There is no exception handling, so anything the accessor throws propagates to the
			// caller of Value.
			return uk.ό();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Unlike LocalizedText54 and LocalizedText56, it derives from
	/// __n5feceb66ffc86f38d952786c.ResourceTableBase, the same base the Headings classes use; its
	/// members are otherwise identical to its neighbours'.
	/// </summary>
	public class LocalizedText55 : __n5feceb66ffc86f38d952786c.ResourceTableBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.ϋ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// The different base leaves Fallback unchanged: it still returns string.Empty.
			return string.Empty;
		}
	}

	public class LocalizedText56 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.ϊ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText57 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Each class owns one accessor; pointing this one at an accessor already used here
			// would make two classes return the same string.
			return uk.ω();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText58 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.ψ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText59 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.χ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText60 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Nothing is added or stripped; the accessor's string is the result.
			return uk.φ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText61 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Returns uk.υ's string directly; the class adds no formatting or fallback logic of
			// its own.
			return uk.υ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Names __n5feceb66ffc86f38d952786c.ResourceEntryBase with its namespace, so the base is fixed
	/// to that namespace's type whatever the using directives bring into scope.
	/// </summary>
	public class LocalizedText62 : __n5feceb66ffc86f38d952786c.ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.τ();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// Also uses the namespace-qualified base, like LocalizedText62.
	/// </summary>
	public class LocalizedText63 : __n5feceb66ffc86f38d952786c.ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// First of the classes whose accessor name has three letters; they run to
			// LocalizedText90 with one accessor each.
			return uk.hoi();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText64 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hoh();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText65 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Value has no parameters, so every instance returns the same accessor result at a
			// given moment.
			return uk.hog();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText66 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hof();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText67 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hoe();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	/// <summary>
	/// The only class here that derives from
	/// __n5feceb66ffc86f38d952786c.__n2e45f50a2d75e87d78972136; its Value and Fallback bodies match
	/// every other class, so only the base type sets it apart.
	/// </summary>
	public class LocalizedText68 : __n5feceb66ffc86f38d952786c.__n2e45f50a2d75e87d78972136
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Forwards uk.hod exactly as its neighbours forward their accessors.
			return uk.hod();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Empty string as in every class, whatever the base type.
			return string.Empty;
		}
	}

	public class LocalizedText69 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hoc();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText70 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hob();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Callers that need a non-empty default cannot rely on Fallback, which yields an empty
			// string here as everywhere else.
			return string.Empty;
		}
	}

	public class LocalizedText71 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hoa();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText72 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnz();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText73 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// A failure inside uk.hny surfaces as an exception from Value; Fallback is never
			// called in its place automatically.
			return uk.hny();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText74 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnx();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// The same empty-string constant as in all forty-nine classes.
			return string.Empty;
		}
	}

	public class LocalizedText75 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnw();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText76 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Only the accessor name sets this class apart from LocalizedText75 and
			// LocalizedText77.
			return uk.hnv();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText77 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnu();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText78 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnt();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText79 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// The result goes back exactly as the accessor returned it, null included.
			return uk.hns();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText80 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// uk.hnr is a different accessor from uk.hrr, which LocalizedText12 in Headings uses;
			// the names differ by one letter, so check which is meant when editing.
			return uk.hnr();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText81 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnq();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText82 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// This class is independent of every other one, so changing this call affects only
			// LocalizedText82.
			return uk.hnp();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText83 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hno();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText84 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Forwards uk.hnn; the next class, LocalizedText85, forwards hnm, which Set2 also
			// uses.
			return uk.hnn();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText85 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// LocalizedText24 in Set2 returns the same accessor, so both classes yield the same
			// string.
			return uk.hnm();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText86 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hnl();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText87 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Same accessor as LocalizedText25 in Set2, so both classes produce the same Value
			// result.
			return uk.hnk();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText88 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// As with the rest there is no caching: each call invokes uk.hnj again.
			return uk.hnj();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText89 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			return uk.hni();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			return string.Empty;
		}
	}

	public class LocalizedText90 : ResourceEntryBase
	{
		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Value()
		{
			// Last class of the file; like every other one, its Value result is the accessor's
			// output, unmodified.
			return uk.hnh();
		}

		[System.Runtime.CompilerServices.SpecialName]
		public virtual string Fallback()
		{
			// Returns string.Empty; no Fallback in this file returns null.
			return string.Empty;
		}
	}
}
