using __n5feceb66ffc86f38d952786c;
using App.Localization.Errors;

namespace LocalizedStrings.Group5
{
	public class LocalizedEntry26 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Њ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry27 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Љ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry28 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ј();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry29 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ї();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry30 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.І();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry31 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ѕ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry32 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Є();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry33 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ѓ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry34 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ђ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry35 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ё();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry36 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ώ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry37 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ύ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry38 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ό();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry39 : StringEntryAltBase
	{
		public override string Text()
		{
			return ResourceLookup.ϋ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry40 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ϊ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry41 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ω();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry42 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ψ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry43 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.χ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry44 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.φ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry45 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.υ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry46 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.τ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry47 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.σ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry48 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ς();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry49 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ρ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry50 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.π();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry51 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ο();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry52 : StringEntryExtBase
	{
		public override string Text()
		{
			return ResourceLookup.ξ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry53 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ν();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry54 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.μ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry55 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.λ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry56 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.κ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry57 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ι();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry58 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.θ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry59 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.η();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry60 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ζ();
		}

		public override void SetFlag(bool value)
		{
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry61 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ε();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry62 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.δ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry63 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.γ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry64 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.β();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry65 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.α();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry66 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ΰ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry67 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ί();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry68 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ή();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry69 : StringEntryBase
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

	public class LocalizedEntry70 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.ά();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry71 : StringEntryBase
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

	public class LocalizedEntry72 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ϊ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry73 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ω();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry74 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ψ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry75 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Χ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry76 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Φ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry77 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Υ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry78 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Τ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry79 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Σ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry80 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ρ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry81 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Π();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry82 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ο();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry83 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ξ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry84 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Μ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry85 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Λ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry86 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Κ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry87 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ι();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry88 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Θ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry89 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Η();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry90 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ζ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry91 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Ε();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry92 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Δ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry93 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Γ();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry94 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.Β();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry95 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.exf();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry96 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.exe();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}

	public class LocalizedEntry97 : StringEntryBase
	{
		public override string Text()
		{
			return ResourceLookup.exd();
		}

		public override string Note()
		{
			return string.Empty;
		}
	}
}
