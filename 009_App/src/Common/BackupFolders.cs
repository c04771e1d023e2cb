using System.Collections.Generic;
using System.IO;

namespace __n6b86b273ff34fce19d6b804e
{
    /// <summary>
    /// The old backup versions kept in the data folder's Backups folder, as (path, name) pairs:
    /// GetFolders the folders, GetFiles the files.
    /// </summary>
    public static class BackupFolders
    {
        static string Root { get { return Path.Combine(AppInfo.DataFolder, "Backups"); } }

        public static string[] GetFolders()
        {
            return Directory.Exists(Root) ? Pairs(Directory.GetDirectories(Root)) : new string[0];
        }

        public static string[] GetFiles()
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
