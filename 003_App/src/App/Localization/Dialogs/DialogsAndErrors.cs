/*
 * Defines dialog and error string entries. Each is a small class whose Text method forwards to one
 * ResourceLookup member and whose Fallback method supplies a second string. The classes keep no
 * fields, so every call to Text or Fallback repeats its work, and any instance gives the same
 * answers as any other. Dialog03 is the one class here whose Fallback also comes from
 * ResourceLookup; every other Fallback is string.Empty. Most dialogs derive from StringEntryBase,
 * while Dialog08, Dialog11, Dialog18 and all eleven error entries derive from StringEntryAltBase.
 */
using System.IO.Compression;

namespace App.Localization.Dialogs
{
    /// <summary>
    /// Text is worked out afresh on each call because the class stores nothing, so a different
    /// answer from the lookup member shows up on the next call without recreating the instance.
    /// </summary>
    public class Dialog01 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exq();
        }

        public virtual string Fallback()
        {
            // The fallback is an empty string rather than null, so code that reads it gets a
            // usable string with no null check.
            return string.Empty;
        }
    }

    /// <summary>
    /// Same shape as Dialog01; only the lookup member differs, so repointing this entry means
    /// changing that one member name.
    /// </summary>
    public class Dialog02 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exp();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Unlike its neighbours, this entry has two lookup-backed strings: Text reads exo and Fallback
    /// reads exn, and both are evaluated anew on every call.
    /// </summary>
    public class Dialog03 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exo();
        }

        public virtual string Fallback()
        {
            // Any exception thrown by exn passes straight out of Fallback because nothing here
            // catches it; the same holds for Text and exo.
            return App.Localization.Errors.ResourceLookup.exn();
        }
    }

    public class Dialog04 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exm();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog05 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exl();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog06 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exk();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog07 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exj();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Derives from StringEntryAltBase instead of StringEntryBase but keeps the same Text and
    /// Fallback pair, so the base type is its only structural difference from Dialog07 and
    /// Dialog09.
    /// </summary>
    public class Dialog08 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exi();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog09 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exh();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog10 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.exg();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Second of the three dialogs on StringEntryAltBase. Its lookup member ө is a different
    /// identifier from the Ө used by Dialog12: C# names are case-sensitive, so mixing up the case
    /// still compiles but reads the other entry.
    /// </summary>
    public class Dialog11 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ө();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog12 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ө();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// ә here and Ә in Dialog14 form another case pair, as do һ/Һ and ҹ/Ҹ further down, so check
    /// the exact character when editing.
    /// </summary>
    public class Dialog13 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ә();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog14 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ә();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog15 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.һ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog16 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Һ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Dialog17 : __n5feceb66ffc86f38d952786c.StringEntryBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ҹ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Last dialog and third on StringEntryAltBase; its empty Fallback matches every dialog except
    /// Dialog03.
    /// </summary>
    public class Dialog18 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ҹ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }
}

namespace App.Localization.Errors
{
    /// <summary>
    /// Declared in the same namespace as ResourceLookup, so these entries name it without the
    /// App.Localization.Errors prefix the dialog classes need; moving an entry to another namespace
    /// means adding that prefix.
    /// </summary>
    public class Error01 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.ҳ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error02 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.Ҳ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error03 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.ұ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Every error entry uses StringEntryAltBase and an empty Fallback, so an error's text depends
    /// only on what its lookup member returns.
    /// </summary>
    public class Error04 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.Ұ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error05 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.ү();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error06 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.Ү();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error07 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.ң();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error08 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.Ң();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error09 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.ҝ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Error10 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.Ҝ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Final error entry. The қ here and the Қ in Label01 are two different members despite sharing
    /// a letter.
    /// </summary>
    public class Error11 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return ResourceLookup.қ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }
}
