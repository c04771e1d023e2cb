Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports HDDObserver.Implementation.DF

' The disk-scan and defrag pages share the one engine front end: their tests must not run at the same time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DefragPageTests

    ' The defrag page (c1) runs its ticked folder-backed drive through the engine front end and is ready again at the finish.
    <Fact>
    Public Sub DefragPageRunsADriveToItsFinish()
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(root)
        File.WriteAllBytes(Path.Combine(root, "a.bin"), New Byte(999) {})
        Dim page As New App.Benchmark.BenchmarkForm()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(App.Benchmark.BenchmarkForm).GetField("defrags", flags).SetValue(page, New Entries.ScanZone() {New Entries.ScanZone(root)})
        GetType(App.Benchmark.BenchmarkForm).GetMethod("initListView", flags).Invoke(page, Nothing)
        Dim started As New List(Of String)
        Dim done As New ManualResetEvent(False)
        Dim onStarted As EventHandler(Of ScanEventArgs) = Sub(s, e) started.Add(e.Request.DriveName)
        Dim finished As EventHandler = Sub(s, e) done.Set()
        ScanEngine.GetInstance().AddDriveStarted(onStarted)
        ScanEngine.GetInstance().AddFinished(finished)
        page.StartRun(True)
        Dim stopButton = page.Controls.OfType(Of DevExpress.XtraEditors.SimpleButton)().Single(Function(b) b.TabIndex = 33)
        Assert.True(done.WaitOne(20000))
        ScanEngine.GetInstance().RemoveDriveStarted(onStarted)
        ScanEngine.GetInstance().RemoveFinished(finished)
        Directory.Delete(root, True)
        ' The full run is followed by the analysis of the same drive.
        Assert.Equal({root, root}, started)
        Assert.Equal(7, ScanEngine.GetInstance().GetProgress().GetStage())
        Assert.True(SpinWait.SpinUntil(Function() stopButton.Enabled, 5000))
    End Sub
End Class
