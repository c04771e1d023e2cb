using __n5feceb66ffc86f38d952786c;
using App.Localization.Errors;

namespace LocalizedStrings.Group4
{
	public class LocalizedEntry20 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Б();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry21 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.А();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry22 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Џ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry23 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ў();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry24 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ќ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry25 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ћ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}
}
