/*
 * Groups twelve text types on TextProviderBase: Message01 to Message10, plus Dialogs and Errors.
 * Each forwards Text to its own StringTable call on every read and returns an empty Notes, with no
 * stored state and no required call order. Two of these types read table members that classes in
 * the Values namespace also call, so each such pair returns the same text from a single source.
 */
namespace Messages
{
	using StringSources.Secondary;

	public class Message01 : TextProviderBase
	{
		#region Public Properties

		/// <summary>
		/// Nothing is cached in this class, so each read returns whatever the table call gives at
		/// that moment.
		/// </summary>
		public virtual string Text
		{
			get { return StringTable.Ф(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message02 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.У(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message03 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Т(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message04 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.С(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message05 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Р(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message06 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.П(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message07 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.О(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message08 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Н(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message09 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.М(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Message10 : TextProviderBase
	{
		#region Public Properties

		/// <summary>
		/// Label44 also reads fkq, so changing that table member changes both texts.
		/// </summary>
		public virtual string Text
		{
			get { return StringTable.fkq(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// This type holds one string, the same fko result that Label46 returns.
	/// </summary>
	public class Dialogs : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fko(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// This type has the same Text and Notes pair as Dialogs, and no other class here reads its
	/// table member Л.
	/// </summary>
	public class Errors : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Л(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}
}
