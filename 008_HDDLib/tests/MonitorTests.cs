using System;
using System.IO;
using System.Linq;
using HDDLib;
using Xunit;

public class MonitorTests
{
	[Fact]
	public void ListsThisMachinesDrivesWithoutSmartReadings()
	{
		DriveInfo[] fixedDrives = DriveInfo.GetDrives().Where(d => d.DriveType == DriveType.Fixed && d.IsReady).ToArray();
		using (HDDMonitorWrapper monitor = new HDDMonitorWrapper())
		{
			monitor.Refresh();
			Assert.Equal(fixedDrives.Length, monitor.HddCount);
			for (int i = 0; i < monitor.HddCount; i++)
			{
				monitor.SelectHdd(i);
				Assert.Equal(fixedDrives[i].Name, monitor.HddName);
				Assert.Equal(fixedDrives[i].TotalSize.ToString(), monitor.Capacity);
				Assert.False(monitor.SupportsSmart(i));
				Assert.Equal("", monitor.SerialNumber);
			}
		}
	}
}
