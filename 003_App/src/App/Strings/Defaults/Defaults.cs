using System;

namespace App.Strings.Defaults
{
    public class StringEntry70: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpr();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry71: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpq();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry72: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpp();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry73: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpo();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry74: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpn();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry75: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpm();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry76: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpl();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry77: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpk();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry78: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpj();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry79: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpi();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry80: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fph();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry81: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpg();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry82: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpf();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry83: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpe();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry84: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpd();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry85: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpc();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry86: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpb();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry87: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fpa();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry88: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.foz();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry89: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.foy();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry90: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fox();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry91: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return global::App.Strings.Resources.alp.fow();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
}
