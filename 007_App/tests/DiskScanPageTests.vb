Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports HDDObserver.Implementation.DF

Public Class DiskScanPageTests

    ' The disk-scan page (f2) scans a folder-backed drive through the engine front end and is idle again at the finish.
    <Fact>
    Public Sub DiskScanPageRunsAScanToItsFinish()
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(root)
        File.WriteAllBytes(Path.Combine(root, "a.bin"), New Byte(999) {})
        Dim page As New Presets.ScanControl()
        Dim handle = page.Handle
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(Presets.ScanControl).GetField("zones", flags).SetValue(page, New Entries.ScanZone() {New Entries.ScanZone(root)})
        GetType(Presets.ScanControl).GetMethod("CreateZoneBoxes", flags).Invoke(page, Nothing)
        Dim done As New ManualResetEvent(False)
        Dim finished As EventHandler = Sub(s, e) done.Set()
        ScanEngine.GetInstance().AddFinished(finished)
        page.StartRun()
        Assert.True(done.WaitOne(20000))
        ScanEngine.GetInstance().RemoveFinished(finished)
        Directory.Delete(root, True)
        Assert.Equal(7, ScanEngine.GetInstance().GetProgress().GetStage())
        Assert.Contains(page.Controls.OfType(Of Presets.ScanLogView)().Single().Items.Cast(Of String)(), Function(i) i.StartsWith(root))
        Assert.True(page.Controls.OfType(Of LinkLabel)().Single().Enabled)
    End Sub
End Class
