// Bases and markers of the 003 string tables (missing from the repository). The entries declare their
// own text getters; these bases only let them compile and hold no text. The tables name these bases
// both bare and through the hashed namespace, so that namespace is imported for the whole project.
global using __n5feceb66ffc86f38d952786c;
using System;

namespace __n5feceb66ffc86f38d952786c
{
    public abstract class TextProviderBase { }
    public abstract class ResourceProviderBase { }
    public abstract class TextBaseA { }
    public abstract class TextBaseB { }
    public abstract class ResourceTableBase { }
    public abstract class SizedStringProviderBase { }
    public abstract class __n2e45f50a2d75e87d78972136 { }

    public abstract class ResourceEntryBase
    {
        public virtual string GetText() { return string.Empty; }
        public virtual string GetFallbackText() { return string.Empty; }
    }

    public abstract class StringEntryBase
    {
        public virtual string Text() { return string.Empty; }
        public virtual string Note() { return string.Empty; }
        public virtual void SetFlag(bool value) { }
    }

    public abstract class StringEntryAltBase : StringEntryBase { }
    public abstract class StringEntryExtBase : StringEntryBase { }

    public class LocalizationSkipAttribute : Attribute { }
    public class ResourceEntryMarkerAttribute : Attribute { }
    public class __n24b87ddf867e1d7c2e001e80Attribute : Attribute { }
}

namespace Contracts
{
    public abstract class ResourceGroupBase { }
    public abstract class RangeResourceEntryBase { }
    public class ResourceMarkerAttribute : Attribute { }
}
