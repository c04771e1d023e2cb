/*
 * Turns an object graph into text by writing it with BinaryFormatter to a memory buffer and
 * Base64-encoding the bytes; Deserialize reverses both steps.
 */
using System;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;

public static class Base64Serializer
{
   public static string Serialize(object value) {
      using (MemoryStream stream = new MemoryStream())
      {
         BinaryFormatter serializer = new BinaryFormatter();
         serializer.Serialize(stream, value);
         // ToArray copies only the written bytes, not the buffer's unused capacity.
         return Convert.ToBase64String(stream.ToArray());
      }
   }
   public static object Deserialize(string source) {
      BinaryFormatter deserializer = new BinaryFormatter();
      using (MemoryStream stream = new MemoryStream(Convert.FromBase64String(source)))
      {
         stream.Position = 0;
         return deserializer.Deserialize(stream);
      }
   }
}
