/*
 * Defines eleven caption types, Caption01 through Caption11, each a TextBaseA subclass with a
 * read-only Text and a Notes string. Text returns whatever the matching parameterless StringTable
 * method in StringSources.Secondary returns, and each class uses a different table member. Notes
 * is fixed to the empty string. The classes hold no fields, so instances carry no state and can be
 * created and read in any order. Every read of Text repeats the table call instead of keeping an
 * earlier result.
 */
namespace Captions
{
	using StringSources.Secondary;

	public class Caption01 : TextBaseA
	{
		#region Public Properties

		/// <summary>
		/// Both properties are virtual, so a subclass can supply a different Text or Notes without
		/// changing the table member this class reads.
		/// </summary>
		public virtual string Text
		{
			get { return StringTable.Я(); }
		}

		/// <summary>
		/// This is the empty string, not null, so callers can test its Length or concatenate it
		/// without a null check.
		/// </summary>
		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption02 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ю(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption03 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Э(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption04 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ь(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption05 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ы(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption06 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ъ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption07 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Щ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption08 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ш(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption09 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			// This caption reads the three-letter member fpc, while every other caption here calls
			// a single-letter member.
			get { return StringTable.fpc(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption10 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ц(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Caption11 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ч(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}
}
