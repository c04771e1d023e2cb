using System;
using System.Threading;

namespace HDDObserver.Implementation.DF
{
	public enum ScanMode
	{
		Quick,
		Normal,
		Deep
	}

	/// <summary>
	/// One drive to scan. The third value is the drive's used share in percent.
	/// </summary>
	public class TaskRequest
	{
		public readonly string DriveName;
		public readonly ScanMode Mode;
		public readonly double UsedPercent;
		public readonly int Limit;

		public TaskRequest(string driveName, ScanMode mode, double usedPercent, int limit = 0)
		{
			DriveName = driveName;
			Mode = mode;
			UsedPercent = usedPercent;
			Limit = limit;
		}
	}

	/// <summary>
	/// Progress of the drive being scanned: stages 1 to 6, then 7 when the drive is done.
	/// Position/Length count bytes over the drive, Checked/Total count items within the stage.
	/// </summary>
	public class ScanProgress
	{
		readonly string driveName;
		readonly DateTime started = DateTime.Now;
		internal int stage;
		internal ulong position, length, checkedCount, totalCount;

		internal ScanProgress(string driveName)
		{
			this.driveName = driveName;
		}

		public string GetDriveName() { return driveName; }
		public int GetStage() { return stage; }
		public ulong GetPosition() { return position; }
		public ulong GetLength() { return length; }
		public ulong GetCheckedCount() { return checkedCount; }
		public ulong GetTotalCount() { return totalCount; }
		public string GetDuration() { return TimeSpan.FromSeconds((int)(DateTime.Now - started).TotalSeconds).ToString(); }
	}

	public class ScanEventArgs : EventArgs
	{
		public readonly TaskRequest Request;

		public ScanEventArgs(TaskRequest request)
		{
			Request = request;
		}
	}

	public class ScanProgressEventArgs : EventArgs
	{
		public readonly ScanProgress Progress;

		public ScanProgressEventArgs(ScanProgress progress)
		{
			Progress = progress;
		}
	}

	/// <summary>
	/// Runs the requested drives one after another on a background thread and reports each stage.
	/// </summary>
	public sealed class ScanEngine
	{
		static readonly ScanEngine instance = new ScanEngine();
		event EventHandler finished;
		event EventHandler<ScanProgressEventArgs> progressChanged;
		event EventHandler<ScanEventArgs> driveStarted;
		event EventHandler<ScanEventArgs> driveFinished;
		Thread worker;
		volatile bool stopRequested;
		volatile ScanProgress progress;
		bool enabled = true;
		ThreadPriority priority = ThreadPriority.Normal;

		public static ScanEngine GetInstance() { return instance; }

		public void AddFinished(EventHandler handler) { finished += handler; }
		public void RemoveFinished(EventHandler handler) { finished -= handler; }
		public void AddProgressChanged(EventHandler<ScanProgressEventArgs> handler) { progressChanged += handler; }
		public void RemoveProgressChanged(EventHandler<ScanProgressEventArgs> handler) { progressChanged -= handler; }
		public void AddDriveStarted(EventHandler<ScanEventArgs> handler) { driveStarted += handler; }
		public void RemoveDriveStarted(EventHandler<ScanEventArgs> handler) { driveStarted -= handler; }
		public void AddDriveFinished(EventHandler<ScanEventArgs> handler) { driveFinished += handler; }
		public void RemoveDriveFinished(EventHandler<ScanEventArgs> handler) { driveFinished -= handler; }

		public void SetEnabled(bool value) { enabled = value; }
		public void SetPriority(int value) { priority = (ThreadPriority)value; }

		public bool IsBusy() { return worker != null && worker.IsAlive; }
		public ScanProgress GetProgress() { return progress; }

		/// <summary>The file being read, or null.</summary>
		public string GetLocation() { return SurfaceScanner.Location; }

		public void Start(TaskRequest[] requests)
		{
			if (!enabled || IsBusy())
			{
				return;
			}
			stopRequested = false;
			worker = new Thread(() => Run(requests)) { IsBackground = true, Priority = priority };
			worker.Start();
		}

		/// <summary>Asks the scan to stop; with <paramref name="wait"/> it returns once the scan has ended.</summary>
		public void Stop(bool wait)
		{
			stopRequested = true;
			Thread running = worker;
			if (wait && running != null && running != Thread.CurrentThread)
			{
				running.Join();
			}
		}

		void Run(TaskRequest[] requests)
		{
			foreach (TaskRequest request in requests)
			{
				if (stopRequested)
				{
					break;
				}
				ScanProgress current = progress = new ScanProgress(request.DriveName);
				driveStarted?.Invoke(this, new ScanEventArgs(request));
				int readErrors = SurfaceScanner.Scan(current, () => stopRequested, () => progressChanged?.Invoke(this, new ScanProgressEventArgs(current)));
				if (stopRequested)
				{
					break;
				}
				DriveInfoEntry drive = DriveInfoEntry.FromLetter(request.DriveName[0]);
				if (drive != null)
				{
					drive.badSectorCount = readErrors;
				}
				driveFinished?.Invoke(this, new ScanEventArgs(request));
			}
			finished?.Invoke(this, EventArgs.Empty);
		}
	}
}
