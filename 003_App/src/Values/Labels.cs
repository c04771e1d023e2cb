/*
 * Declares the label text types Label01 to Label53, all with the same shape. Text is virtual and
 * calls one parameterless StringTable method each time it is read, and Notes is virtual and always
 * gives the empty string. Most labels derive from TextProviderBase, but Label14 uses TextBaseA and
 * Label27 uses TextBaseB. Only Label35 adds a member, a write-only Enabled. No class keeps state
 * between reads, so the labels can be read in any order.
 */
namespace Values
{
	using StringSources.Secondary;

	/// <summary>
	/// Both members are virtual, so a derived label can supply other text while Њ remains available
	/// to any other caller.
	/// </summary>
	public class Label01 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			// Label01 to Label10 read single Cyrillic-letter members that step downward as the
			// label number rises, and Label11 to Label18 continue that descent with single Greek
			// letters.
			get { return StringTable.Њ(); }
		}

		/// <summary>
		/// This returns string.Empty rather than null, so a caller that treats an empty Notes as
		/// having no note needs no extra null check.
		/// </summary>
		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label02 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Љ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label03 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ј(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label04 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ї(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label05 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.І(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label06 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ѕ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label07 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Є(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label08 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ѓ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label09 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ђ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label10 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.Ё(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label11 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ώ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label12 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ύ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label13 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ό(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// This label is a TextBaseA subclass like the Caption types, unlike the other labels, which
	/// use TextProviderBase or, for Label27, TextBaseB.
	/// </summary>
	public class Label14 : TextBaseA
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ϋ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label15 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ϊ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label16 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ω(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label17 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.ψ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label18 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.χ(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label19 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			// From here to Label53, the table members have three-letter names that step back one
			// letter for each higher label number, so each label's member can be checked from its
			// number.
			get { return StringTable.flp(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label20 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flo(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label21 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fln(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label22 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flm(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label23 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fll(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label24 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flk(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// This type is declared before Label25 but still follows the numbered sequence: Label25 reads
	/// flj and Label26 reads fli. Declaration order in the file has no effect on behavior.
	/// </summary>
	public class Label26 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fli(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label25 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flj(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// Label28 appears ahead of Label27 but follows the numbering: Label27 reads flh and Label28
	/// reads flg.
	/// </summary>
	public class Label28 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flg(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// This is the only type here derived from TextBaseB. The other labels use TextProviderBase,
	/// except Label14, which uses TextBaseA.
	/// </summary>
	public class Label27 : TextBaseB
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flh(); }
		}

		public virtual string Notes
		{
			// This is empty, the same as every other label, even though the type sits on a
			// different base.
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label29 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flf(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label30 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fle(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label31 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fld(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label32 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flc(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label33 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.flb(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label34 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fla(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	/// <summary>
	/// Here the descending sequence passes from fla, read by Label34, to fkz, and it continues
	/// through the fk members.
	/// </summary>
	public class Label35 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkz(); }
		}

		/// <summary>
		/// This property has a setter with an empty body and no getter, so assigned values are not
		/// stored and nothing in this class reads them.
		/// </summary>
		public virtual bool Enabled
		{
			set { }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label36 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fky(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label37 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkx(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label38 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkw(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label39 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkv(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label40 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fku(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label41 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkt(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label42 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fks(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label43 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkr(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label44 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			// Message10 in the Messages namespace also reads fkq, so both return the same text and
			// a change to that member affects both.
			get { return StringTable.fkq(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label45 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkp(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label46 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			// The Dialogs type in Messages also reads fko, so this label and that type share one
			// text.
			get { return StringTable.fko(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label47 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkn(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label48 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkm(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label49 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkl(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label50 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkk(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label51 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fkj(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label52 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			get { return StringTable.fki(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}

	public class Label53 : TextProviderBase
	{
		#region Public Properties

		public virtual string Text
		{
			// This label ends the three-letter run at fkh. Labels 19 to 53 use 35 consecutive
			// members, from flp down to fkh, with no gap or repeat among the labels.
			get { return StringTable.fkh(); }
		}

		public virtual string Notes
		{
			get { return string.Empty; }
		}

		#endregion Public Properties
	}
}
