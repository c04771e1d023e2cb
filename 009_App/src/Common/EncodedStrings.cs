namespace App
{
    /// <summary>
    /// The program's hidden strings. Their payloads are not in the repository, so every getter
    /// returns String.Empty (blank captions, keys and log texts are expected).
    /// </summary>
    internal static class EncodedStrings
    {
        public static string GetStringAt0() { return string.Empty; }
        public static string GetStringAt10() { return string.Empty; }
        public static string GetStringAt26() { return string.Empty; }
        public static string GetStringAt62() { return string.Empty; }
        public static string GetStringAt72() { return string.Empty; }
        public static string GetStringAt108() { return string.Empty; }
        public static string GetStringAt142() { return string.Empty; }
        public static string GetStringAt156() { return string.Empty; }
        public static string GetStringAt202() { return string.Empty; }
        public static string GetStringAt322() { return string.Empty; }
        public static string GetStringAt412() { return string.Empty; }
        public static string GetStringAt430() { return string.Empty; }
        public static string GetStringAt464() { return string.Empty; }
        public static string GetStringAt566() { return string.Empty; }
        public static string GetStringAt568() { return string.Empty; }
        public static string GetStringAt590() { return string.Empty; }
        public static string GetStringAt646() { return string.Empty; }
        public static string GetStringAt682() { return string.Empty; }
        public static string GetStringAt700() { return string.Empty; }
        public static string GetStringAt770() { return string.Empty; }
        public static string GetStringAt780() { return string.Empty; }
        public static string GetStringAt886() { return string.Empty; }
        public static string GetStringAt968() { return string.Empty; }
        public static string GetStringAt1004() { return string.Empty; }
        public static string GetStringAt1226() { return string.Empty; }
        public static string GetStringAt1258() { return string.Empty; }
        public static string GetStringAt1302() { return string.Empty; }
        public static string GetStringAt1332() { return string.Empty; }
        public static string GetStringAt1356() { return string.Empty; }
        public static string GetStringAt1376() { return string.Empty; }
        public static string GetStringAt1386() { return string.Empty; }
        public static string GetStringAt1402() { return string.Empty; }
        public static string GetStringAt1424() { return string.Empty; }
        public static string GetStringAt1454() { return string.Empty; }
        public static string GetStringAt1552() { return string.Empty; }
        public static string GetStringAt1610() { return string.Empty; }
        public static string GetStringAt1630() { return string.Empty; }
        public static string GetStringAt1648() { return string.Empty; }
        public static string GetStringAt1680() { return string.Empty; }
        public static string GetStringAt1708() { return string.Empty; }
        public static string GetStringAt1742() { return string.Empty; }
        public static string GetStringAt1836() { return string.Empty; }
        public static string GetStringAt1958() { return string.Empty; }
        public static string GetStringAt2036() { return string.Empty; }
        public static string GetStringAt2068() { return string.Empty; }
        public static string GetStringAt2192() { return string.Empty; }
        public static string GetStringAt2238() { return string.Empty; }
        public static string GetStringAt2300() { return string.Empty; }
        public static string GetStringAt2332() { return string.Empty; }
        public static string GetStringAt2434() { return string.Empty; }
        public static string GetStringAt2478() { return string.Empty; }
        public static string GetStringAt2696() { return string.Empty; }
        public static string GetStringAt2764() { return string.Empty; }
        public static string GetStringAt2882() { return string.Empty; }
        public static string GetStringAt2922() { return string.Empty; }
        public static string GetStringAt2970() { return string.Empty; }
        public static string GetStringAt3000() { return string.Empty; }
        public static string GetStringAt3062() { return string.Empty; }
        public static string GetStringAt3110() { return string.Empty; }
        public static string GetStringAt3202() { return string.Empty; }
        public static string GetStringAt3242() { return string.Empty; }
        public static string GetStringAt3330() { return string.Empty; }
        public static string GetStringAt3442() { return string.Empty; }
        public static string GetStringAt3482() { return string.Empty; }
    }
}
