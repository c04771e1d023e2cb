using System;

namespace Localization.Primary
{
    public class StringEntry01: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fls();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry02: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flr();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry03: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flq();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry04: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flp();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry05: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flo();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry06: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fln();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry07: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flm();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry08: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fll();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry09: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flk();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry10: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flj();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry11: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fli();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry12: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flh();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry13: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flg();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry14: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flf();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry15: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fle();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry16: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fld();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry17: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flc();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry18: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.flb();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry19: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fla();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry20: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fkz();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry21: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fky();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry22: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fkx();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry23: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fkw();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
}
