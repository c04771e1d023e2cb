/*
 * Plain holder of one drive's number, identifiers, model, serial, file system, label and path.
 */
namespace DriveMonitor
{
	public class DriveRecord
	{
		public int Number;

		public string DeviceId;

		public string Model;

		public string Serial;

		public string FileSystem;

		public string VolumeLabel;

		public string Path;
	}
}
