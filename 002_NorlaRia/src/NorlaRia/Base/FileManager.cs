/*
 * Opens a read stream on a resource embedded in this assembly, naming it by file name under the
 * NorlaRia.Base.Files prefix.
 */
using System;
using System.Reflection;
using System.IO;

namespace NorlaRia.Base
{
    public class FileManager
    {
        public static Stream GetFileStream(string name)
        {
            try
            {
                name = string.Format("NorlaRia.Base.Files.{0}", name);
                // GetManifestResourceStream returns null rather than throwing when no resource
                // matches, so a missing file reaches the caller as null, not as the wrapped
                // exception.
                return Assembly.GetAssembly(typeof(FileManager)).GetManifestResourceStream(name);
            }
            catch (Exception ex)
            {
                throw new Exception(string.Format("Resource File {0} not found.", name), ex);
            }
        }
    }
}
