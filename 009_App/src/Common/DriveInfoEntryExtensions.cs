using System.Collections.Generic;
using System.IO;
using HDDObserver.Implementation.DF;

namespace App
{
    /// <summary>
    /// What the tasks read and keep about a drive besides its scan state: free space and the
    /// size of its old backups.
    /// </summary>
    public static class DriveInfoEntryExtensions
    {
        static readonly Dictionary<string, long> s_BackupSizes = new Dictionary<string, long>();

        /// <summary>Free space in percent of the volume size.</summary>
        public static int __n710a07506a1d869d3d9515cd(this DriveInfoEntry drive)
        {
            DriveInfo info = new DriveInfo(drive.GetName());
            return (int)(info.AvailableFreeSpace * 100 / info.TotalSize);
        }

        /// <summary>Free space in MB.</summary>
        public static long __n3f975b265c44ff3e771cf359(this DriveInfoEntry drive)
        {
            return new DriveInfo(drive.GetName()).AvailableFreeSpace / 1048576;
        }

        /// <summary>Size of the old backups on the drive, in bytes.</summary>
        public static long __n4676a110a97fbc1508b895dc(this DriveInfoEntry drive)
        {
            lock (s_BackupSizes)
            {
                long size;
                return s_BackupSizes.TryGetValue(drive.GetName(), out size) ? size : 0;
            }
        }

        public static void __n3896078db33d5c8576d4e8b5(this DriveInfoEntry drive, long size)
        {
            lock (s_BackupSizes)
            {
                s_BackupSizes[drive.GetName()] = size;
            }
        }
    }
}
