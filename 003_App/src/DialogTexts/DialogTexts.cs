/*
 * Declares three dialog text types on TextProviderBase. Each Text getter returns the result of its
 * own StringTable call, made again on every read, and each Notes getter returns the empty string.
 */
namespace DialogTexts
{
	using StringSources.Secondary;

	public class Dialog01 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Д(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Dialog02 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Г(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Dialog03 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.В(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}
}
