using __n5feceb66ffc86f38d952786c;
using App.Localization.Errors;

namespace LocalizedStrings.Group3
{
	public class LocalizedEntry17 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Д();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry18 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Г();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry19 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.В();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}
}
