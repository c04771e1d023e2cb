/*
 * Wraps a native monitor object held as a raw pointer and exposes its contents by reading fixed
 * byte offsets from it. The constructor gets the object from Module1.ka and hc, and Refresh passes
 * it to mi and then mk. HddCount, SelectHdd and SupportsSmart forward to Module1, and the string
 * properties pass field addresses to mv. ReadDiskLetters fills a letter-to-disk table inside the
 * same object from WMI data. Every accessor dereferences the pointer, so it needs a monitor that
 * Dispose has not yet released.
 */
namespace HDDLib
{
	using System;
	using System.Collections.Generic;
	using System.Management;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	public class HDDMonitorWrapper : IDisposable
	{
		// Fields
		public List<DetailedSmartInfo> detailedSmartInfo;
		/// <summary>
		/// Owned pointer, set in the constructor and released and nulled only by DeleteMonitor.
		/// </summary>
		private unsafe void* monitor;

		/// <summary>
		/// Allocates and constructs the native monitor, as the DriveInventory twin does.
		/// </summary>
		public unsafe HDDMonitorWrapper()
		{
			this.detailedSmartInfo = new List<DetailedSmartInfo>();
			this.monitor = Module1.hc((HDDLib.HDDMonitor*) Module1.ka(0x39E5C9));
		}

		// Methods
		private unsafe void DeleteMonitor()
		{
			// The null check and the reset to null make a second Dispose a no-op.
			if (this.monitor != null)
			{
				HDDLib.Module1.delete(this.monitor);
				this.monitor = null;
			}
		}

		// Properties
		public unsafe bool IsTemperatureInFahrenheit
		{
			[return: MarshalAs(UnmanagedType.U1)]
			get
			{
				// Only the exact value 1 in the first four bytes reads as true; 0 or any other
				// value reads as false.
				return *(((int*) this.Monitor)) == 1;
			}
			[param: MarshalAs(UnmanagedType.U1)]
			set
			{
				*(((int*) this.Monitor)) = value ? 1 : 0;
			}
		}

		public unsafe void Refresh()
		{
			Module1.mi(this.Monitor);
			Module1.mk(this.Monitor);
		}

		public unsafe float Reliability
		{
			get
			{
				// Offsets 9 and 13 are not 4-byte aligned, so these floats are read through
				// unaligned pointers.
				return *(((float*) (((byte*) this.Monitor) + 9)));
			}
		}

		public unsafe float Performance
		{
			get
			{
				return *(((float*) (((byte*) this.Monitor) + 13)));
			}
		}

		/// <summary>
		/// Number of drives the native monitor found at the last Refresh.
		/// </summary>
		public unsafe int HddCount
		{
			get { return Module1.HddCount(this.Monitor); }
		}

		/// <summary>
		/// Makes drive <paramref name="hdd"/> the one that the reading properties describe.
		/// </summary>
		public unsafe void SelectHdd(int hdd)
		{
			Module1.SelectHdd(this.Monitor, hdd);
		}

		[return: MarshalAs(UnmanagedType.U1)]
		public unsafe bool SupportsSmart(int hdd)
		{
			return Module1.mp(this.Monitor, hdd);
		}

		public unsafe string HddName
		{
			get
			{
				string s = new string(Module1.mv((ATL.aj*) (((byte*) this.Monitor) + 0x101)));
				// With no tab, IndexOf gives -1, so index is 0 and the whole string is returned;
				// "0\tDisk" gives "Disk".
				int index = s.IndexOf("\t") + 1;
				return s.Substring(index);
			}
		}

		public unsafe string Temperature
		{
			get
			{
				return new string(Module1.mv((ATL.aj*) (((byte*) this.Monitor) + 0x109)));
			}
		}

		public unsafe int TemperatureCelsius
		{
			get
			{
				return *(((int*) (((byte*) this.Monitor) + 0x10d)));
			}
		}

		public unsafe string Capacity
		{
			get
			{
				return new string(Module1.mv((ATL.aj*) (((byte*) this.Monitor) + 0x111)));
			}
		}

		public unsafe string SerialNumber
		{
			get
			{
				// Trim strips leading and trailing whitespace around the serial text.
				return new string(Module1.mv((ATL.aj*) (((byte*) this.Monitor) + 0x115))).Trim();
			}
		}

		public unsafe int WorkTime
		{
			get
			{
				return *(((int*) (((byte*) this.Monitor) + 0x105)));
			}
		}

		public unsafe List<sbyte> DriveLetters
		{
			get
			{
				List<sbyte> list = new List<sbyte>();
				int index = 0;
				// Collects bytes from offset 0x11 up to, not including, the first zero byte; an
				// immediate zero yields an empty list.
				while (*((sbyte*) (((byte*) this.Monitor) + 0x11 + index)) != '\0')
				{
					list.Add(*((sbyte*) (((byte*) this.Monitor) + 0x11 + index)));
					index++;
				}
				return list;
			}
		}

		private unsafe HDDLib.HDDMonitor* Monitor
		{
			get
			{
				return (HDDLib.HDDMonitor*) this.monitor;
			}
		}

		/// <summary>
		/// Builds a 31-entry table at offset 0x134ce1, indexed by drive letter minus 'A', holding
		/// the DiskIndex of the partition that carries that letter.
		/// </summary>
		private unsafe void ReadDiskLetters()
		{
			int i;
			ManagementObjectSearcher managementObjectSearcher = null;
			ManagementObjectCollection partitions = null;
			ManagementObjectCollection disks = null;
			ManagementObjectCollection.ManagementObjectEnumerator partitionEnumerator = null;
			ManagementObjectCollection.ManagementObjectEnumerator diskEnumerator = null;
			ManagementObject partition = null;
			ManagementObject logicalDisk = null;
			ManagementScope scope = null;
			ObjectQuery query = null;
			ObjectQuery associatorsQuery = null;
			try
			{
				// Each entry is reset to -1 first, so letters that no partition carries keep -1
				// after the scan.
				for (i = 0; i < 0x1f; i++)
				{
					*(((sbyte*) (((byte*) this.Monitor) + 0x134ce1 + i))) = -1;
				}
				scope = new ManagementScope(@"\root\cimv2");
				query = new ObjectQuery("select * from Win32_DiskPartition");
				managementObjectSearcher = new ManagementObjectSearcher(scope, query);
				partitions = managementObjectSearcher.Get();
				partitionEnumerator = partitions.GetEnumerator();
				try
				{
					while (partitionEnumerator.MoveNext())
					{
						partition = (ManagementObject) partitionEnumerator.Current;
						// For each partition, an ASSOCIATORS OF query through
						// Win32_LogicalDiskToPartition yields the logical disks on it.
						associatorsQuery = new ObjectQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID=\"" + partition["deviceid"] + "\"} where assocclass=Win32_LogicalDiskToPartition");
						disks = new ManagementObjectSearcher(scope, associatorsQuery).Get();
						diskEnumerator = disks.GetEnumerator();
						try
						{
							while (diskEnumerator.MoveNext())
							{
								// The upper-cased first character of the disk name, minus 'A',
								// picks the slot: "c:" gives 2, so slot 2 receives the partition's
								// DiskIndex cast to sbyte.
								logicalDisk = (ManagementObject) diskEnumerator.Current;
								*((sbyte*) ((((byte*) this.Monitor) + 0x134ce1 + (sbyte) (((string) logicalDisk["Name"]).ToUpper()[0] - 'A')))) = (sbyte) Convert.ToInt32(partition["DiskIndex"]);
							}
						}
						finally
						{
							if (diskEnumerator != null)
							{
								diskEnumerator.Dispose();
							}
						}
					}
				}
				finally
				{
					if (partitionEnumerator != null)
					{
						partitionEnumerator.Dispose();
					}
				}
			}
			catch (Exception exception)
			{
				// Any failure in querying, enumerating or converting is rethrown as
				// ApplicationException, with the original as its inner exception.
				throw new ApplicationException("You don't have enough rights on this system. The drive letters cannot be read.", exception);
			}
		}

		protected virtual void Dispose([MarshalAs(UnmanagedType.U1)] bool disposing)
		{
			// The native monitor is freed only when disposing is true; a false call does nothing.
			if (disposing)
			{
				this.DeleteMonitor();
			}
		}

		public void Dispose()
		{
			this.Dispose(true);
			GC.SuppressFinalize(this);
		}
	}

	
}
