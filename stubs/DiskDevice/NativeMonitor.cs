// Stand-in for the native S.M.A.R.T. disk monitor that HDDLib's C++/CLI wrapper is linked with
// (HDDLib.Module1, HDDLib.HDDMonitor, ATL.aj); the native library is not in the repository.
// It knows this machine's fixed drives (System.IO.DriveInfo: name, size, letter) and has no
// S.M.A.R.T. readings, so temperature, work time, serial and the attribute values stay empty or zero.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;

namespace ATL
{
	/// <summary>A native string slot; the stand-in keeps a 4-byte handle to its text here.</summary>
	public struct aj
	{
		public int Handle;
	}
}

namespace HDDLib
{
	/// <summary>The native monitor block; only its fixed offsets are used.</summary>
	public struct HDDMonitor
	{
	}

	/// <summary>This machine's drives answer no S.M.A.R.T. query; a test may simulate drives that do.</summary>
	public static class DeviceSimulation
	{
		public static bool ReportsSmart;
	}

	internal static unsafe class Module1
	{
		static readonly List<IntPtr> texts = new List<IntPtr>();
		static readonly Dictionary<IntPtr, DriveInfo[]> drives = new Dictionary<IntPtr, DriveInfo[]>();

		/// <summary>Native new: a zeroed block of the given size.</summary>
		internal static void* ka(uint size)
		{
			IntPtr block = Marshal.AllocHGlobal((int)size);
			Marshal.Copy(new byte[size], 0, block, (int)size);
			return (void*)block;
		}

		/// <summary>Native constructor; the block starts with no drives.</summary>
		internal static HDDMonitor* hc(HDDMonitor* monitor)
		{
			lock (drives) drives[(IntPtr)monitor] = new DriveInfo[0];
			return monitor;
		}

		/// <summary>First refresh step: finds this machine's fixed drives and selects the first.</summary>
		internal static void mi(HDDMonitor* monitor)
		{
			DriveInfo[] found = Array.FindAll(DriveInfo.GetDrives(), d => d.DriveType == DriveType.Fixed && d.IsReady);
			lock (drives) drives[(IntPtr)monitor] = found;
			if (found.Length > 0) SelectHdd(monitor, 0);
		}

		/// <summary>Second refresh step: reads the S.M.A.R.T. data, of which the stand-in has none.</summary>
		internal static void mk(HDDMonitor* monitor)
		{
		}

		/// <summary>No drive gives S.M.A.R.T. readings here.</summary>
		internal static bool mp(HDDMonitor* monitor, int hdd)
		{
			return DeviceSimulation.ReportsSmart;
		}

		internal static int HddCount(HDDMonitor* monitor)
		{
			lock (drives) return drives[(IntPtr)monitor].Length;
		}

		/// <summary>Puts drive <paramref name="hdd"/> into the current-drive fields: letter, name and size in bytes.</summary>
		internal static void SelectHdd(HDDMonitor* monitor, int hdd)
		{
			DriveInfo drive;
			lock (drives) drive = drives[(IntPtr)monitor][hdd];
			byte* block = (byte*)monitor;
			bool lettered = drive.Name.Length > 1 && drive.Name[1] == ':';
			block[0x11] = lettered ? (byte)char.ToUpperInvariant(drive.Name[0]) : (byte)0;
			block[0x12] = 0;
			SetText((ATL.aj*)(block + 0x101), drive.Name);
			SetText((ATL.aj*)(block + 0x111), drive.TotalSize.ToString());
		}

		static void SetText(ATL.aj* slot, string text)
		{
			lock (texts)
			{
				if (slot->Handle == 0)
				{
					texts.Add(IntPtr.Zero);
					slot->Handle = texts.Count;
				}
				Marshal.FreeHGlobal(texts[slot->Handle - 1]);
				texts[slot->Handle - 1] = Marshal.StringToHGlobalUni(text);
			}
		}

		/// <summary>The text of a slot; an unset slot gives null, which reads as an empty string.</summary>
		internal static char* mv(ATL.aj* slot)
		{
			lock (texts) return slot->Handle == 0 ? null : (char*)texts[slot->Handle - 1];
		}

		internal static void delete(void* monitor)
		{
			lock (drives) drives.Remove((IntPtr)monitor);
			Marshal.FreeHGlobal((IntPtr)monitor);
		}

		internal static void mq(DetailedSmartInfoNative* instance, DetailedSmartInfoNative* other)
		{
			*instance = *other;
		}

		internal static void mr(DetailedSmartInfoNative* instance)
		{
		}
	}
}
