using System;

namespace LocalizedStrings.Group6
{
	public class ValueSource01 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eww();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource02 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewv();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource03 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewu();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource04 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewt();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource05 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ews();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource06 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewr();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource07 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewq();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource08 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewp();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource09 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewo();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource10 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewn();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource11 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewm();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource12 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewl();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource13 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewk();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource14 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewj();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource15 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewi();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource16 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewc();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource17 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewh();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource18 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewg();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource19 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewf();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource20 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewe();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource21 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewd();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource22 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewc();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource23 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewb();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource24 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.ewa();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource25 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.evz();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource26 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.evy();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource27 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.evx();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource28 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.evw();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource29 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.evv();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource30 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyq();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource31 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyp();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource32 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyo();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource33 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyn();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource34 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eym();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource35 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyl();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource36 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyk();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource37 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyj();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource38 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyi();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource39 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyh();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
	public class ValueSource40 : __n5feceb66ffc86f38d952786c.StringEntryBase
	{
		public virtual String GetValue()
		{
			return App.Localization.Errors.ResourceLookup.eyg();
		}
		public virtual String GetEmptyValue()
		{
			return String.Empty;
		}
	}
}
