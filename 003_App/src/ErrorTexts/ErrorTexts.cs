/*
 * Supplies six error text types, Error01 to Error06, built on TextProviderBase. Text forwards to a
 * different parameterless StringTable method on every read, and Notes is always the empty string.
 * The classes keep no fields, so they hold no shared state and need no particular call order.
 */
namespace ErrorTexts
{
	using StringSources.Secondary;

	public class Error01 : TextProviderBase
	{
		#region Public Properties

		/// <summary>
		/// Overriding this property in a subclass changes the text for one error without touching
		/// the table member Б or the other error types.
		/// </summary>
		public virtual string Text
		{
			get { return StringTable.Б(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Error02 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.А(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Error03 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Џ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Error04 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ў(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Error05 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ќ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Error06 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ћ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}
}
