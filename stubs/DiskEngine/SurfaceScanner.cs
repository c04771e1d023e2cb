// Stand-in for the native surface-scan and defrag engine behind HDDObserver.Implementation.DF
// (the engine itself is not in the repository). It walks the drive's regular files, following no
// links and staying on the drive's file system: stage 1 lists them, stages 2 to 6 each read a
// fifth of them up to their length, stage 7 marks the drive done.
// It reports what it counted: files, bytes read and files that failed to read.
using System;
using System.Collections.Generic;
using System.IO;

/// <summary>Native engine item; its layout is not known, so it is only passed by pointer.</summary>
public struct ItemStruct
{
}

/// <summary>Native engine state; its layout is not known, so it is only passed by pointer.</summary>
public struct DefragDataStruct
{
}

namespace HDDObserver.Implementation.DF
{
	internal static class SurfaceScanner
	{
		internal static volatile string Location;

		/// <summary>Scans the drive named by the progress; returns the number of files that failed to read.</summary>
		internal static int Scan(ScanProgress progress, Func<bool> stopped, Action report)
		{
			List<FileInfo> files = new List<FileInfo>();
			// File systems mounted on the drive's folders (/proc, /sys, /dev under "/") are not the
			// drive's files: Windows marks such folders as reparse points, Linux lists them here.
			HashSet<string> mounts = new HashSet<string>();
			if (File.Exists("/proc/mounts"))
			{
				foreach (string line in File.ReadAllLines("/proc/mounts")) mounts.Add(line.Split(' ')[1]);
			}
			Stack<DirectoryInfo> folders = new Stack<DirectoryInfo>();
			folders.Push(new DirectoryInfo(progress.GetDriveName()));
			progress.stage = 1;
			while (folders.Count > 0 && !stopped())
			{
				DirectoryInfo folder = folders.Pop();
				Location = folder.FullName;
				try
				{
					foreach (DirectoryInfo sub in folder.GetDirectories())
					{
						if ((sub.Attributes & FileAttributes.ReparsePoint) == 0 && !mounts.Contains(sub.FullName)) folders.Push(sub);
					}
					foreach (FileInfo file in folder.GetFiles())
					{
						// Only regular files are read: links (reparse points) are not followed, and pipes,
						// sockets and devices, which have no length, are never opened.
						if ((file.Attributes & FileAttributes.ReparsePoint) != 0 || file.Length == 0) continue;
						files.Add(file);
						progress.length += (ulong)file.Length;
					}
				}
				catch (UnauthorizedAccessException) { }
				catch (IOException) { }
				progress.checkedCount = progress.totalCount = (ulong)files.Count;
				report();
			}
			int errors = 0;
			byte[] buffer = new byte[65536];
			for (int stage = 2; stage <= 6 && !stopped(); stage++)
			{
				int first = files.Count * (stage - 2) / 5, end = files.Count * (stage - 1) / 5;
				progress.stage = stage;
				progress.checkedCount = 0;
				progress.totalCount = (ulong)(end - first);
				report();
				for (int i = first; i < end && !stopped(); i++)
				{
					Location = files[i].FullName;
					try
					{
						using (FileStream stream = files[i].OpenRead())
						{
							long left = files[i].Length;
							int read;
							while (left > 0 && !stopped() && (read = stream.Read(buffer, 0, (int)Math.Min(buffer.Length, left))) > 0)
							{
								left -= read;
								progress.position += (ulong)read;
							}
						}
					}
					catch (UnauthorizedAccessException) { }
					catch (FileNotFoundException) { }
					catch (DirectoryNotFoundException) { }
					catch (IOException) { errors++; }
					progress.checkedCount++;
					report();
				}
			}
			Location = null;
			if (!stopped())
			{
				progress.stage = 7;
				report();
			}
			return errors;
		}
	}
}
