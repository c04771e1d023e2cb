/*
 * Defines thirty-four label entries. Each fetches its display string from one ResourceLookup
 * member through Text, and every label's Fallback is fixed at string.Empty. None of the classes
 * hold fields, so results are recomputed on each call and instances need no setup. Label01 to
 * Label32 derive from StringEntryBase, Label33 from StringEntryAltBase, and Label34 from
 * SizedStringProviderBase, which adds three length methods. Six labels are marked with the
 * LocalizationSkip attribute: Label11 and Label28 to Label32.
 */
namespace App.Localization.Labels
{
    /// <summary>
    /// The App.Localization.Errors prefix is required because ResourceLookup lives in that
    /// namespace, not in App.Localization.Labels.
    /// </summary>
    public class Label01 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Қ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// җ here and Җ in Label03 are separate members told apart only by case; the same pattern
    /// repeats with ғ/Ғ and ґ/Ґ below.
    /// </summary>
    public class Label02 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.җ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label03 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Җ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label04 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ғ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label05 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ғ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// ґ here and Ґ in Label07 mirror the case pairs above; each Text call still reaches exactly
    /// one member.
    /// </summary>
    public class Label06 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ґ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label07 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ґ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// From here on the lookup names are single non-Latin letters such as џ and ў. Several resemble
    /// Latin letters, so typing them by hand can produce an identifier that does not exist or one
    /// that names a different member.
    /// </summary>
    public class Label08 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.џ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label09 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ў();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label10 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ќ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// First label carrying LocalizationSkip. The attribute sits on the class, so it covers the
    /// whole entry, and apart from the lookup member it is this class's only difference from
    /// Label10 and Label12.
    /// </summary>
    [__n5feceb66ffc86f38d952786c.LocalizationSkip]
    public class Label11 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ћ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label12 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.њ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label13 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.љ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// ј is a different character from Latin j, and the і in Label16 from Latin i, so keep the
    /// existing characters when copying these calls.
    /// </summary>
    public class Label14 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ј();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label15 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ї();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label16 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.і();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label17 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ѕ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label18 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.є();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label19 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ѓ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Unmarked labels like this one differ from the LocalizationSkip ones only by that missing
    /// attribute; structurally they are identical.
    /// </summary>
    public class Label20 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ђ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label21 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ё();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Label22 to Label27 continue the single-letter lookups, each still on StringEntryBase with an
    /// empty Fallback.
    /// </summary>
    public class Label22 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.я();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label23 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ю();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label24 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.э();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label25 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ь();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Label26 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ы();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Last unmarked label before the LocalizationSkip run from Label28 to Label32.
    /// </summary>
    public class Label27 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ъ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Label28 through Label32 form an unbroken run of LocalizationSkip classes. A label added
    /// inside this run does not pick up the attribute from its neighbours, so it must be written on
    /// each class.
    /// </summary>
    [__n5feceb66ffc86f38d952786c.LocalizationSkip]
    public class Label28 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.щ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    [__n5feceb66ffc86f38d952786c.LocalizationSkip]
    public class Label29 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ш();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Its lookup member eyt breaks from the single-letter names around it, but it is called the
    /// same way as its neighbours.
    /// </summary>
    [__n5feceb66ffc86f38d952786c.LocalizationSkip]
    public class Label30 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.eyt();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    [__n5feceb66ffc86f38d952786c.LocalizationSkip]
    public class Label31 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ц();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// End of the LocalizationSkip run; Label33 after it is unmarked and changes base type.
    /// </summary>
    [__n5feceb66ffc86f38d952786c.LocalizationSkip]
    public class Label32 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ч();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// The one label on StringEntryAltBase; its Text and Fallback pair has the same shape as the
    /// StringEntryBase labels above.
    /// </summary>
    public class Label33 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ф();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// The one label on SizedStringProviderBase, and the one class in this file with length methods
    /// besides Text and Fallback. The lengths are constants, so they do not depend on what Text
    /// returns.
    /// </summary>
    public class Label34 : __n5feceb66ffc86f38d952786c.SizedStringProviderBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.у();
        }

        /// <summary>
        /// The three lengths keep MinimumLength ≤ DefaultLength ≤ MaximumLength, here 0 ≤ 100 ≤
        /// 1000; keep that order when changing any of them, since for example a default of 1500
        /// would exceed the maximum.
        /// </summary>
        public virtual int MaximumLength()
        {
            return 1000;
        }

        public virtual int MinimumLength()
        {
            // A minimum of 0 puts the lower end of the range at zero; like the other two lengths,
            // it is a constant.
            return 0;
        }

        public virtual int DefaultLength()
        {
            // A default of 100 is a tenth of the maximum and sits well inside the 0 to 1000 range.
            return 100;
        }

        public virtual string Fallback()
        {
            // Like every other label, Label34 supplies an empty fallback rather than a
            // lookup-backed one.
            return string.Empty;
        }
    }
}
