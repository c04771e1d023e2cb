using __n5feceb66ffc86f38d952786c;
using App.Localization.Errors;

namespace App.Localization.Tooltips
{
	public class LocalizedEntry01 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Т();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry02 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.С();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry03 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Р();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry04 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.П();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry05 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.О();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry06 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Н();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry07 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.М();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry08 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.έ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry09 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ϋ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry10 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Л();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}
}
