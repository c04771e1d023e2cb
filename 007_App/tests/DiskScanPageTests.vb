Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports HDDObserver.Implementation.DF

Public Class DiskScanPageTests

    Private Shared ReadOnly flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ' Runs the disk-scan page (f2) on a folder-backed drive through the engine front end, to the finish.
    Private Shared Function ScanFolder(ByVal root As String) As Presets.ScanControl
        Dim page As New Presets.ScanControl()
        Dim handle = page.Handle
        GetType(Presets.ScanControl).GetField("zones", flags).SetValue(page, New Entries.ScanZone() {New Entries.ScanZone(root)})
        GetType(Presets.ScanControl).GetMethod("CreateZoneBoxes", flags).Invoke(page, Nothing)
        Dim done As New ManualResetEvent(False)
        Dim finished As EventHandler = Sub(s, e) done.Set()
        ScanEngine.GetInstance().AddFinished(finished)
        page.StartRun()
        Assert.True(done.WaitOne(20000))
        ScanEngine.GetInstance().RemoveFinished(finished)
        Return page
    End Function

    ' The page scans a folder-backed drive and is idle again at the finish.
    <Fact>
    Public Sub DiskScanPageRunsAScanToItsFinish()
        Dim root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(root)
        File.WriteAllBytes(Path.Combine(root, "a.bin"), New Byte(999) {})
        Dim page = ScanFolder(root)
        Directory.Delete(root, True)
        Assert.Equal(7, ScanEngine.GetInstance().GetProgress().GetStage())
        Assert.Contains(page.Controls.OfType(Of Presets.ScanLogView)().Single().Items.Cast(Of String)(), Function(i) i.StartsWith(root))
        Assert.True(page.Controls.OfType(Of LinkLabel)().Single().Enabled)
    End Sub

    ' A drive with no data reports a length of 0: the timer's status shows it without overflowing.
    <Fact>
    Public Sub DiskScanPageShowsTheStatusOfAnEmptyDrive()
        Dim root = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim page = ScanFolder(root)
        Directory.Delete(root, True)
        GetType(Presets.ScanControl).GetMethod("ShowStatus", flags).Invoke(page, {ScanEngine.GetInstance().GetProgress(), Nothing})
    End Sub
End Class
