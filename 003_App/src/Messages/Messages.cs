/*
 * Declares eleven message resources, all derived from ResourceTableBase, that return localized
 * text through matching StringTable methods plus an empty suffix. They hold no fields, so Text()
 * consults StringTable on every call, and because both methods are virtual a subclass may
 * substitute either value. None of the messages carries ResourceMarker or a suffix taken from the
 * table, unlike some headings, labels and captions.
 */
using System.Runtime.CompilerServices;
using Contracts;
using Localization.Tables;
namespace Messages
{
	/// <summary>
	/// Message1 sets the pattern the rest of the file repeats: the class name and the StringTable
	/// accessor name share the same number, so a new message needs a matching StringTable method
	/// before it will compile.
	/// </summary>
	public class Message1 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message1Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			// Returning string.Empty instead of null means appending Suffix() to Text() gives the
			// message text unchanged.
			return string.Empty;
		}
	}

	public class Message2 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message2Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message3 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message3Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message4 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message4Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message5 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message5Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message6 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message6Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message7 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message7Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message8 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message8Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message9 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message9Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message10 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message10Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}

	public class Message11 : ResourceTableBase
	{
		[SpecialName]
		public virtual string Text()
		{
			return StringTable.Message11Text();
		}

		[SpecialName]
		public virtual string Suffix()
		{
			return string.Empty;
		}
	}
}
