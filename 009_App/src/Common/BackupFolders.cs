using System.Collections.Generic;
using System.IO;

namespace __n6b86b273ff34fce19d6b804e
{
    /// <summary>
    /// The old backup versions kept in the data folder's Backups folder, as (path, name) pairs:
    /// Wi the folders, Wl the files.
    /// </summary>
    public static class K
    {
        static string Root { get { return Path.Combine(AppInfo.DataFolder, "Backups"); } }

        public static string[] Wi()
        {
            return Directory.Exists(Root) ? Pairs(Directory.GetDirectories(Root)) : new string[0];
        }

        public static string[] Wl()
        {
            return Directory.Exists(Root) ? Pairs(Directory.GetFiles(Root)) : new string[0];
        }

        static string[] Pairs(string[] paths)
        {
            List<string> pairs = new List<string>();
            foreach (string path in paths)
            {
                pairs.Add(path);
                pairs.Add(Path.GetFileName(path));
            }
            return pairs.ToArray();
        }
    }
}
