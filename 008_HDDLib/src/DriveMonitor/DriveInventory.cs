/*
 * Reads typed values at fixed byte offsets of one natively allocated block: a flag at 0, floats at
 * 9 and 13, a zero-terminated byte run from 17, and string pointers and ints from 257. The
 * constructor stores the block in nativeData, then fills a 31-slot letter table at offset 1264861
 * from WMI queries. Every accessor dereferences nativeData, so calls belong between construction
 * and Dispose.
 */
using System;
using System.Management;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace DriveMonitor
{
	[StructLayout(LayoutKind.Sequential, Size=28)]
	public struct NativeBlock
	{
		[SpecialName]
		public unsafe static void CopyBlock(NativeBlock* destination, NativeBlock* source)
		{
			Module1.hc(destination, source);
		}

		[SpecialName]
		public unsafe static void DestroyBlock(NativeBlock* block)
		{
			Module1.jy(block);
		}
	}
	public class DriveInventory : IDisposable
	{
		public List<DriveRecord> Drives;
		unsafe void* nativeData;
		public DriveInventory()
		{
			unsafe
			{
				B* block = (B*)Module1.ka(3794505u);
				B* data;
				try
				{
					data = block != null ? Module1.hc(block) : null;
				}
				catch
				{
					// Hands the raw block to Module1.he, the same routine Dispose uses on
					// nativeData, before rethrowing the original exception.
					Module1.he((void*)block);
					throw;
				}
				// Must be set before MapDriveLetters, which writes through this pointer.
				nativeData = data;
				MapDriveLetters();
			}
		}
		[SpecialName]
		[return: MarshalAs(UnmanagedType.U1)]
		public bool IsEnabled()
		{
			unsafe
			{
				// Only an exact 1 reads as true; any other value, including 2, reads as false.
				return *(int*)nativeData == 1;
			}
		}
		[SpecialName]
		public unsafe void SetEnabled([MarshalAs(UnmanagedType.U1)] bool enabled)
		{
			*(int*)nativeData = enabled ? 1 : 0;
		}
		public unsafe void Refresh()
		{
			Module1.jx((B*)nativeData);
			Module1.hd((B*)nativeData);
		}
		[SpecialName]
		public unsafe float TotalSpace()
		{
			return *(float*)((byte*)nativeData + 9);
		}
		[SpecialName]
		public unsafe float FreeSpace()
		{
			return *(float*)((byte*)nativeData + 13);
		}
		[return: MarshalAs(UnmanagedType.U1)]
		public unsafe bool TestBit(int index)
		{
			// The entry address is index*9873 + 2528645, so index 1 gives offset 2538518; the bit
			// position is the int stored at the entry, and the tested byte sits 8752 bytes later.
			C* entry = (C*)((byte*)nativeData + index * 9873 + 2528645);
			return ((*((byte*)entry + 8752) >> *(int*)entry) & 1) != 0;
		}
		[SpecialName]
		public unsafe string DeviceName()
		{
			String name = new String(*(char**)((byte*)nativeData + 257));
			// Drops everything up to and including the first delimiter; when the delimiter is
			// missing, IndexOf returns -1, so +1 starts at 0 and the whole string is returned.
			return name.Substring(Strings.EncodedStrings.GetDelimiter().Length == 0 ? 0 : name.IndexOf(Strings.EncodedStrings.GetDelimiter()) + 1);
		}
		[SpecialName]
		public unsafe string Label()
		{
			return new String(*(char**)((byte*)nativeData + 265));
		}
		[SpecialName]
		public unsafe int Index()
		{
			return *(int*)((byte*)nativeData + 269);
		}
		[SpecialName]
		public unsafe string FileSystem()
		{
			return new String(*(char**)((byte*)nativeData + 273));
		}
		[SpecialName]
		public unsafe int DriveType()
		{
			return *(int*)((byte*)nativeData + 261);
		}
		[SpecialName]
		public unsafe List<sbyte> ByteValues()
		{
			List<sbyte> values = new List<sbyte>();
			int offset = 0;
			// Collects bytes from offset 17 up to the first zero, which is left out, so bytes 5,
			// 7, 0 yield [5, 7].
			sbyte value = *((sbyte*)nativeData + 17);
			if (value != 0)
			{
				do
				{
					values.Add(value);
					offset++;
					value = *((sbyte*)nativeData + 17 + offset);
				}
				while (value != 0);
			}
			return values;
		}
		unsafe void MapDriveLetters()
		{
			int letterIndex = 0;
			do
			{
				*((sbyte*)nativeData + letterIndex + 1264861) = -1;
				letterIndex++;
			}
			while (letterIndex < 31);
			ManagementScope scope = new ManagementScope(Strings.EncodedStrings.GetScopePath());
			ObjectQuery driveQuery = new ObjectQuery(Strings.EncodedStrings.GetDriveQuery());
			ManagementObjectSearcher searcher = new ManagementObjectSearcher(scope, driveQuery);
			foreach (ManagementObject drive in searcher.Get())
			{
				ObjectQuery relatedQuery = new ObjectQuery(Strings.EncodedStrings.GetRelatedQuery() + drive[Strings.EncodedStrings.GetDeviceIdKey()] + Strings.EncodedStrings.GetRelatedQuerySuffix());
				searcher = new ManagementObjectSearcher(scope, relatedQuery);
				foreach (ManagementObject volume in searcher.Get())
				{
					// The slot is the uppercased first character minus 'A', so 'c' maps to slot 2;
					// a later volume with the same letter overwrites it.
					sbyte letter = (sbyte)(((string)volume[Strings.EncodedStrings.GetDriveLetterKey()]).ToUpper()[0] - 65);
					int driveValue = Convert.ToInt32(drive[Strings.EncodedStrings.GetSizeKey()]);
					*((sbyte*)nativeData + letter + 1264861) = (sbyte)driveValue;
				}
			}
		}
		protected virtual unsafe void DisposeNative([MarshalAs(UnmanagedType.U1)] bool disposing)
		{
			if (disposing)
			{
				Module1.he(nativeData);
				nativeData = null;
			}
		}
		public void Dispose()
		{
			DisposeNative(true);
			GC.SuppressFinalize(this);
		}
	}
}
