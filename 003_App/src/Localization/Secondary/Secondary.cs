using System;

namespace Localization.Secondary
{
    public class StringEntry24: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkv();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry25: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fku();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry26: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkt();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry27: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fks();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry28: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkr();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry29: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkq();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry30: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkp();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry31: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fko();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry32: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkn();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry33: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkm();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry34: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkl();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry35: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkk();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry36: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkj();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry37: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fki();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry38: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkh();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry39: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkg();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry40: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkf();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry41: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fke();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry42: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkd();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry43: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkc();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry44: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fkb();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry45: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjv();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry46: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fka();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry47: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjz();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry48: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjy();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry49: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjx();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry50: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjw();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry51: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjv();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry52: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fju();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry53: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjt();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry54: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjs();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry55: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjr();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry56: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjq();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry57: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjp();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry58: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fjo();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry59: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fqc();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry60: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fqb();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry61: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fqa();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry62: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpz();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry63: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpy();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry64: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpx();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry65: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpw();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry66: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpv();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry67: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpu();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry68: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fpt();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
    public class StringEntry69: TextProviderBase
    {
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Text()
        {
            return App.Strings.Resources.alp.fps();
        }
        [System.Runtime.CompilerServices.SpecialName]
        public virtual string Suffix()
        {
            return String.Empty;
        }
    }
}
