using __n5feceb66ffc86f38d952786c;
using App.Localization.Errors;

namespace LocalizedStrings.Group6
{
	public class LocalizedEntry98 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.exc();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry99 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.exb();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry100 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.exa();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry101 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ewz();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry102 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ewy();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry103 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ewx();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}
}
