/*
 * Converts a serializable object graph to a Base64 string with BinaryFormatter and back, so binary
 * data can be kept as text.
 */
using System;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;

namespace NorlaRia.Base.Serialization
{
    public static class Serializator
    {

        public static String BinaryToBase64(Object o)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                BinaryFormatter bf = new BinaryFormatter();
                bf.Serialize(ms, o);
                return Convert.ToBase64String(ms.ToArray());
            }
        }

        /// <summary>
        /// Expects a string produced by BinaryToBase64; invalid Base64 throws FormatException
        /// before any deserializing.
        /// </summary>
        public static Object BinaryFromBase64(string strBase64)
        {
            BinaryFormatter bf = new BinaryFormatter();
            using (MemoryStream ms = new MemoryStream(Convert.FromBase64String(strBase64)))
            {
                ms.Position = 0;
                return bf.Deserialize(ms);
            }
        }
    }
}
