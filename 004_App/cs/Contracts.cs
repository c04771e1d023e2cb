// The C# half's missing contracts. Each tweak contract is the 006 interface that the main window's
// catalog casts to; the decompiled files keep their own member names, and each class maps them to
// the 006 members with explicit members.
using System;
using NorlaRia.Interfaces;

namespace v
{
    public interface IRegistryOption : IBooleanTweaker
    {
        string Label();
        new string Description();
        bool IsEnabled();
        void SetEnabled(bool activate);
    }

    public interface IIntervalSetting : IIntervalSelecter
    {
        string Label();
        new string Description();
        int ThrottleValue();
        void SetThrottleValue(int level);
        int HighValue();
        int LowValue();
        int MediumValue();
    }

    public interface ITask : IProgramsLauncher
    {
        string Label();
        new string Description();
        void RunAction();
    }

    [AttributeUsage(AttributeTargets.Class)]
    public class RegistryBackedAttribute : Attribute
    {
    }
}

namespace __n5feceb66ffc86f38d952786c
{
    // The hashed base of a multi-choice setting: its choices.
    public abstract class __necc2853c85e37f5544d87b8c
    {
        protected v.IRegistryOption[] options;
    }

    // Hidden strings: the getters are not decoded here and return String.Empty.
    public static class StringTable
    {
        public static string tz() => String.Empty;
        public static string up() => String.Empty;
        public static string ur() => String.Empty;
        public static string uy() => String.Empty;
        public static string uz() => String.Empty;
        public static string va() => String.Empty;
        public static string vb() => String.Empty;
        public static string vc() => String.Empty;
        public static string vn() => String.Empty;
        public static string vp() => String.Empty;
        public static string vq() => String.Empty;
        public static string vr() => String.Empty;
        public static string vs() => String.Empty;
        public static string vt() => String.Empty;
        public static string vu() => String.Empty;
        public static string vv() => String.Empty;
        public static string vw() => String.Empty;
        public static string vx() => String.Empty;
        public static string vy() => String.Empty;
        public static string vz() => String.Empty;
        public static string wa() => String.Empty;
        public static string wb() => String.Empty;
        public static string wc() => String.Empty;
        public static string wd() => String.Empty;
        public static string we() => String.Empty;
        public static string wf() => String.Empty;
        public static string wg() => String.Empty;
        public static string wh() => String.Empty;
        public static string wi() => String.Empty;
        public static string wj() => String.Empty;
        public static string wk() => String.Empty;
        public static string wl() => String.Empty;
        public static string wm() => String.Empty;
        public static string wn() => String.Empty;
        public static string ws() => String.Empty;
        public static string wt() => String.Empty;
        public static string wv() => String.Empty;
        public static string wy() => String.Empty;
        public static string wz() => String.Empty;
        public static string xa() => String.Empty;
        public static string xb() => String.Empty;
        public static string xc() => String.Empty;
        public static string xd() => String.Empty;
        public static string xe() => String.Empty;
        public static string xf() => String.Empty;
        public static string xg() => String.Empty;
        public static string xh() => String.Empty;
        public static string xi() => String.Empty;
        public static string xj() => String.Empty;
        public static string xl() => String.Empty;
        public static string xm() => String.Empty;
        public static string xn() => String.Empty;
        public static string xo() => String.Empty;
        public static string xp() => String.Empty;
        public static string xq() => String.Empty;
        public static string xr() => String.Empty;
        public static string xu() => String.Empty;
        public static string xv() => String.Empty;
        public static string xw() => String.Empty;
        public static string xx() => String.Empty;
        public static string xy() => String.Empty;
        public static string xz() => String.Empty;
        public static string ya() => String.Empty;
    }
}

// The startup flags: two member shapes under one name, each an IBooleanTweaker.
public interface IStartupEntry : IBooleanTweaker
{
}

// Hidden strings of the startup flags: String.Empty, not decoded.
public static class RegistryNames
{
    public static string rp() => String.Empty;
    public static string rq() => String.Empty;
    public static string rr() => String.Empty;
    public static string rs() => String.Empty;
    public static string rt() => String.Empty;
}
