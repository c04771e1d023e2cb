/*
 * Defines thirty message entries, Message01 to Message30, all deriving from StringEntryAltBase and
 * all sharing one shape: Text forwards to a single ResourceLookup member and Fallback returns
 * string.Empty. No class keeps state, so each call repeats its lookup and instances are
 * interchangeable. Because ResourceLookup lives in App.Localization.Errors, every call is fully
 * qualified. The lookup members are lower-case single letters for Message01 to Message19 and
 * upper-case from Message20 onward, with eys in Message28 as the exception.
 */
namespace App.Localization.Messages
{
    /// <summary>
    /// Text holds no cache, so a change in what т returns is visible on the next call without
    /// creating a new instance.
    /// </summary>
    public class Message01 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.т();
        }

        public virtual string Fallback()
        {
            // An empty string rather than null is returned, so callers reading the fallback
            // receive a usable string.
            return string.Empty;
        }
    }

    public class Message02 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.с();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// The р here, the о in Message05 and the е in Message14 resemble Latin letters but are
    /// different characters, so copy these names instead of retyping them.
    /// </summary>
    public class Message03 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.р();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message04 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.п();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message05 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.о();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message06 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.н();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Each message is its own class rather than a shared instance with a parameter, so adding a
    /// message means adding a class and naming a new lookup member.
    /// </summary>
    public class Message07 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.м();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message08 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.л();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// к, like the other single letters, names exactly one ResourceLookup member; Text adds nothing
    /// to what it returns, neither trimming nor formatting it.
    /// </summary>
    public class Message09 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.к();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// й differs from the и in Message11 only by its diacritic. They are distinct members, so
    /// confusing them silently selects the other entry.
    /// </summary>
    public class Message10 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.й();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message11 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.и();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// з here and ж in Message13 are distinct members with no case partner among the messages.
    /// </summary>
    public class Message12 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.з();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message13 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.ж();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message14 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.е();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message15 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.д();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Fallback stays empty for every message, so an entry here has no second lookup to keep in
    /// step with its Text member.
    /// </summary>
    public class Message16 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.г();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message17 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.в();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message18 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.б();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Last message with a lower-case member name; from Message20 on, the members switch to
    /// upper-case letters.
    /// </summary>
    public class Message19 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.а();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Я is a separate member from the я that Label22 uses; case alone tells the two apart.
    /// </summary>
    public class Message20 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Я();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message21 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ю();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Each single upper-case name from Message20 on has a lower-case partner among the labels;
    /// here Э pairs with the э used by Label24.
    /// </summary>
    public class Message22 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Э();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Ь here and Ъ in Message25 look alike, so keep the exact character when editing.
    /// </summary>
    public class Message23 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ь();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message24 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ы();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message25 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ъ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    public class Message26 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Щ();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Ш is distinct from the ш used by Label29, and the Щ in Message26 from the щ in Label28.
    /// </summary>
    public class Message27 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ш();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// eys breaks the run of single upper-case letters but is called the same way; it sits next to
    /// eyt, which Label30 uses and which is a different member.
    /// </summary>
    public class Message28 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.eys();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Ц matches the ц in Label31 only up to case; they are two members.
    /// </summary>
    public class Message29 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ц();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }

    /// <summary>
    /// Final message. Ч pairs by case with the ч in Label32, and like every other message its
    /// fallback is empty.
    /// </summary>
    public class Message30 : __n5feceb66ffc86f38d952786c.StringEntryAltBase
    {
        public virtual string Text()
        {
            return App.Localization.Errors.ResourceLookup.Ч();
        }

        public virtual string Fallback()
        {
            return string.Empty;
        }
    }
}
