using __n5feceb66ffc86f38d952786c;
using App.Localization.Errors;

namespace LocalizedStrings.Group2
{
	public class LocalizedEntry11 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.К();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry12 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Й();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry13 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.И();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry14 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.З();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry15 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ж();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry16 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Е();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}
}
