/// <summary>
/// Rebuilds a string by XORing each char's low and high bytes with successive key values from
/// 1938283415 plus seed, swapping the halves, and interning it.
/// </summary>
internal class Module
{
    internal static string Transform(string value, int seed)
    {
        char[] chars = value.ToCharArray();
        int key = 1938283415 + seed;
        for (int index = 0; index < chars.Length; index++)
        {
            short current = (short)chars[index];
            byte low = (byte)((current & 255) ^ key++);
            byte high = (byte)((current >> 8) ^ key++);
            chars[index] = (char)(low << 8 | high);
        }
        return string.Intern(new string(chars));
    }
}
