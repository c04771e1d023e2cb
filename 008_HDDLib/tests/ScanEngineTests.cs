using System;
using System.Collections.Generic;
using System.IO;
using System.Threading;
using HDDObserver.Implementation.DF;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class ScanEngineTests
{
	static string MakeDrive(int files)
	{
		string root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
		Directory.CreateDirectory(Path.Combine(root, "sub"));
		for (int i = 0; i < files; i++) File.WriteAllBytes(Path.Combine(root, i % 2 == 0 ? "sub" : "", i + ".bin"), new byte[1000]);
		return root;
	}

	static List<string> Run(string root, Action<ScanProgress> onProgress, out ScanProgress last)
	{
		ScanEngine engine = ScanEngine.GetInstance();
		List<string> events = new List<string>();
		ManualResetEvent done = new ManualResetEvent(false);
		EventHandler finished = (s, e) => { events.Add("finished"); done.Set(); };
		EventHandler<ScanEventArgs> started = (s, e) => events.Add("started " + e.Request.DriveName);
		EventHandler<ScanEventArgs> ended = (s, e) => events.Add("ended " + e.Request.DriveName);
		EventHandler<ScanProgressEventArgs> progress = (s, e) => onProgress(e.Progress);
		engine.AddFinished(finished); engine.AddDriveStarted(started); engine.AddDriveFinished(ended); engine.AddProgressChanged(progress);
		engine.Start(new[] { new TaskRequest(root, ScanMode.Quick, 0.1, 50) });
		Assert.True(done.WaitOne(10000));
		engine.RemoveFinished(finished); engine.RemoveDriveStarted(started); engine.RemoveDriveFinished(ended); engine.RemoveProgressChanged(progress);
		last = engine.GetProgress();
		Directory.Delete(root, true);
		return events;
	}

	[Fact]
	public void ScanRunsThroughAllStagesToFinished()
	{
		string root = MakeDrive(10);
		List<int> stages = new List<int>();
		ScanProgress last;
		List<string> events = Run(root, p => { if (!stages.Contains(p.GetStage())) stages.Add(p.GetStage()); }, out last);
		Assert.Equal(new[] { "started " + root, "ended " + root, "finished" }, events);
		Assert.Equal(new[] { 1, 2, 3, 4, 5, 6, 7 }, stages);
		Assert.Equal(10000ul, last.GetPosition());
		Assert.Equal(10000ul, last.GetLength());
	}

	[Fact]
	public void StopEndsTheScanBeforeTheDriveFinishes()
	{
		string root = MakeDrive(10);
		ScanProgress last;
		List<string> events = Run(root, p => { if (p.GetStage() == 2) ScanEngine.GetInstance().Stop(true); }, out last);
		Assert.Equal(new[] { "started " + root, "finished" }, events);
		Assert.Equal(2, last.GetStage());
	}
}
