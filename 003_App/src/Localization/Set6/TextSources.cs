using Localization.Tables;

namespace Localization.Set6 {
    public class TextSource01 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text01();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource02 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text02();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource03 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text03();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource04 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text04();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource05 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text05();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource06 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text06();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource07 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text07();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource08 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text08();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource09 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text09();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource10 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text10();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource11 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text11();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource12 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text12();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource13 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text13();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource14 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text14();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource15 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text15();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource16 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text16();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource17 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text17();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource18 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text18();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource19 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text19();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource20 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text20();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource21 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text21();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource22 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text22();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource23 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text23();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
}
namespace TextProvidersSecond {
    public class TextSource24 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text24();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource25 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text25();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource26 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text26();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    [ResourceEntryMarker] public class TextSource27 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text27();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource28 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text28();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource29 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text29();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource30 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text30();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource31 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text31();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource32 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text32();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource33 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text33();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource34 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text34();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource35 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text35();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource36 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text36();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource37 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text37();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource38 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text38();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource39 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text39();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource40 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text40();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource41 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text41();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource42 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text42();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource43 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text43();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource44 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text44();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource45 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text51();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource46 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text46();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource47 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text47();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource48 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text48();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource49 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text49();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource50 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text50();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource51 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text51();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource52 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text52();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource53 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text53();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource54 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text54();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource55 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text55();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource56 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text56();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource57 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text57();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource58 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text58();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource59 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text59();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource60 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text60();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource61 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text61();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource62 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text62();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource63 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text63();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource64 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text64();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource65 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text65();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource66 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text66();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource67 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text67();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource68 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text68();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource69 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text69();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
}
namespace Captions {
    public class TextSource70 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text70();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource71 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text71();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource72 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text72();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource73 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text73();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource74 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text74();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource75 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text75();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource76 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text76();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource77 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text77();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource78 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text78();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource79 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text79();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource80 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text80();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource81 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text81();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource82 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text82();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource83 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text83();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource84 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text84();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource85 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text85();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource86 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text86();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource87 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text87();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource88 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text88();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource89 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text89();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource90 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text90();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
    public class TextSource91 : ResourceEntryBase {
        public override string GetText() {
            return StringTable.Text91();
        }
        public override string GetFallbackText() {
            return string.Empty;
        }
    }
}
