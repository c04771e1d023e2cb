/*
 * Provides six tooltip text types on TextProviderBase. Each returns a different StringTable result
 * from Text on every read and an empty Notes. They hold no fields, so any instance can be created
 * and read at any time.
 */
namespace Tooltips
{
	using StringSources.Secondary;

	public class Tooltip01 : TextProviderBase
	{
		#region Public Properties

		/// <summary>
		/// Text has no setter, so the tooltip wording changes only by overriding this property or
		/// by changing the table member К that it reads.
		/// </summary>
		public virtual string Text
		{
			get { return StringTable.К(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Tooltip02 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Й(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Tooltip03 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.И(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Tooltip04 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.З(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Tooltip05 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ж(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Tooltip06 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Е(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}
}
