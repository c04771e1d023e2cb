Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

Public Class ScanPagesTests

    ' Runs a scanner (or the remover) on its own thread and returns what it raised.
    Private Shared Function Run(Of T As EventArgs)(ByVal scanner As ListViews.ScannerBase(Of T)) As List(Of T)
        Dim found As New List(Of T)
        Dim done As New ManualResetEvent(False)
        AddHandler scanner.FoundOrRemoved, Sub(s, e) found.Add(e)
        AddHandler scanner.Done, Sub(s, e) done.Set()
        scanner.StartScanning()
        Assert.True(done.WaitOne(120000))
        Return found
    End Function

    ' The temp-folder pass of the junk-file scanner; Mono has no Windows folder, so the pass after it fails.
    Private Class TempFolderScan
        Inherits Dialogs.FileScanner
        Public Sub New()
            MyBase.New(Path.GetTempPath())
        End Sub
        Protected Overrides Sub StartScan()
            Try
                ScanAll()
            Catch ex As ArgumentException
            End Try
        End Sub
    End Class

    ' A scan whose runs wait at their gate before their first CheckRunning; it keeps the runs that reach their end.
    Private Class GatedScan
        Inherits ListViews.ScannerBase(Of EventArgs)
        Public ReadOnly Gates As ManualResetEvent() = {New ManualResetEvent(False), New ManualResetEvent(False)}
        Public ReadOnly Entered As New Semaphore(0, 2), Ended As New Semaphore(0, 2), Finished As New List(Of Integer)
        Private runs As Integer
        Public Sub New()
            AddHandler Done, Sub(s, e) Ended.Release()
        End Sub
        Protected Overrides Sub StartScan()
            Dim run As Integer = Interlocked.Increment(runs)
            Entered.Release()
            Gates(run - 1).WaitOne()
            CheckRunning()
            SyncLock Finished
                Finished.Add(run)
            End SyncLock
        End Sub
    End Class

    ' Stop, then start again while the stopped run has not reached CheckRunning: the stopped run ends, the new one runs on.
    <Fact>
    Public Sub AScanStartedAgainAfterAStopIsNotEndedByTheStoppedRun()
        Dim scan As New GatedScan()
        scan.StartScanning()
        Assert.True(scan.Entered.WaitOne(10000))
        scan.StopScanning()
        scan.StartScanning()
        Assert.True(scan.Entered.WaitOne(10000))
        scan.Gates(0).Set()
        Assert.True(scan.Ended.WaitOne(10000))
        scan.Gates(1).Set()
        Assert.True(scan.Ended.WaitOne(10000))
        Assert.Equal({2}, scan.Finished)
    End Sub

    ' The scan page's radar, stopped and started again while its trail still fades, sweeps as fast as one started from rest.
    <Fact>
    Public Sub ARadarRestartedWhileFadingSweepsAtItsOwnPace()
        Using form As New Form(), radar As New RadarControl() With {.Size = New System.Drawing.Size(80, 80)}
            form.Controls.Add(radar)
            form.Show()
            Dim paints = 0
            AddHandler radar.Paint, Sub(s, e) paints += 1
            Dim paintsInASecond = Function() As Integer
                                      paints = 0
                                      Dim until = DateTime.Now.AddSeconds(1)
                                      While DateTime.Now < until
                                          Application.DoEvents()
                                          Thread.Sleep(1)
                                      End While
                                      Return paints
                                  End Function
            radar.SetRunning = True
            Dim fromRest = paintsInASecond()
            radar.SetRunning = False
            radar.SetRunning = True
            Dim restarted = paintsInASecond()
            radar.SetRunning = False
            Assert.True(restarted < fromRest * 1.5, $"{restarted} repaints after the restart, {fromRest} from rest")
        End Using
    End Sub

    <Fact>
    Public Sub RegistryScanFindsAnOrphanedValueAndTheCleanupDeletesIt()
        Registry.CurrentUser.SetValue("ScanOrphan", "/no/such/dir/orphan.exe")
        Dim found = Run(New Scanning.RegistryDecodingScanner()).Where(Function(i) i.ValueName = "ScanOrphan").ToList()
        Assert.Single(found)
        Run(New Removal.CheckedItemRemover(Of Removal.RegistryItemFoundEventArgs)(found))
        Assert.Null(Registry.CurrentUser.GetValue("ScanOrphan"))
    End Sub

    ' A stop asked for while a finding is reported ends the scan, so the values after it are not reported.
    <Fact>
    Public Sub RegistryScanStopsAtTheFindingWhereItWasStopped()
        Dim names As String() = {"ScanStop1", "ScanStop2", "ScanStop3"}
        For Each name In names
            Registry.CurrentUser.SetValue(name, "/no/such/dir/" & name & ".exe")
        Next
        Dim scanner As New Scanning.RegistryDecodingScanner()
        AddHandler scanner.FoundOrRemoved, Sub(s, e) If names.Contains(e.ValueName) Then scanner.StopScanning()
        Dim found = Run(scanner).Where(Function(i) names.Contains(i.ValueName)).ToList()
        For Each name In names
            Registry.CurrentUser.DeleteValue(name)
        Next
        Assert.Single(found)
    End Sub

    <Fact>
    Public Sub CleanupKeepsAnUncheckedItem()
        Registry.CurrentUser.SetValue("ScanKept", "/no/such/dir/kept.exe")
        Dim found = Run(New Scanning.RegistryDecodingScanner()).Where(Function(i) i.ValueName = "ScanKept").ToList()
        found(0).IsChecked = False
        Run(New Removal.CheckedItemRemover(Of Removal.RegistryItemFoundEventArgs)(found))
        Assert.NotNull(Registry.CurrentUser.GetValue("ScanKept"))
        Registry.CurrentUser.DeleteValue("ScanKept")
    End Sub

    ' Mono's registry keeps key names in lower case.
    <Fact>
    Public Sub AKeyInTheExclusionListIsNotReported()
        Registry.CurrentUser.CreateSubKey("scanempty").Close()
        Registry.CurrentUser.CreateSubKey("scanignored").Close()
        PairListStore.Load()
        PairListStore.AddPair(ResourceText.CurrentUserName(), "scanignored")
        Dim keys = Run(New Scanning.RegistryKeyScanner()).Select(Function(i) i.KeyPath).ToList()
        Registry.CurrentUser.DeleteSubKey("scanempty")
        Registry.CurrentUser.DeleteSubKey("scanignored")
        Assert.Contains("scanempty", keys)
        Assert.DoesNotContain("scanignored", keys)
    End Sub

    <Fact>
    Public Sub JunkScanFindsATempFileAndTheCleanupDeletesIt()
        Dim junk As String = Path.Combine(Path.GetTempPath(), "scan_junk.tmp")
        File.WriteAllText(junk, "x")
        Dim found = Run(New TempFolderScan()).Where(Function(i) i.Path = junk).ToList()
        Assert.Single(found)
        Run(New Removal.CheckedItemRemover(Of TrashElementUIComponent)(found))
        Assert.False(File.Exists(junk))
    End Sub

    ' A menu folder whose only file sits two levels down, in its first subfolder, with empty subfolders after it,
    ' counts as having files, so it is not listed as an empty folder (whose cleanup would delete that file).
    <Fact>
    Public Sub AMenuFolderWithAFileDeeperDownCountsAsHavingFiles()
        Dim menu As String = Path.Combine(Path.GetTempPath(), "scan_menu" & Guid.NewGuid().ToString("N"))
        For Each name In {"a", "b", "c", "d"}
            Directory.CreateDirectory(Path.Combine(menu, name))
        Next
        Dim deep As String = Directory.CreateDirectory(Path.Combine(Directory.GetDirectories(menu)(0), "sub")).FullName
        File.WriteAllText(Path.Combine(deep, "app.lnk"), "x")
        Dim scanner As New Dialogs.FileScanner(Path.GetTempPath())
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Try
            GetType(Dialogs.FileScanner).GetMethod("FindFilesInSubfolders", flags).Invoke(scanner, {menu})
            Assert.True(CBool(GetType(Dialogs.FileScanner).GetField("hasFiles", flags).GetValue(scanner)))
        Finally
            Directory.Delete(menu, True)
        End Try
    End Sub

    ' A value that is not a string is not reported with the missing path of a string read before it.
    <Fact>
    Public Sub ClassesRootScanReportsAMissingPathOnlyUnderItsOwnValue()
        Dim name As String = "norlaria3" & Guid.NewGuid().ToString("N")
        Using key = Registry.ClassesRoot.CreateSubKey(name)
            key.SetValue("path", "/no/such/dir/handler.exe")
            For Each number In {"b", "c", "d", "e"}
                key.SetValue(number, 1, RegistryValueKind.DWord)
            Next
        End Using
        Dim found = Run(New Scanning.RegistryScanner3()).Where(Function(i) i.KeyPath = name).Select(Function(i) i.ValueName)
        Registry.ClassesRoot.DeleteSubKeyTree(name)
        Assert.Equal({"path"}, found)
    End Sub

    ' A program named without a folder is looked for in each folder of the path variable.
    <Fact>
    Public Sub ResolverFindsAProgramInAPathFolder()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "norlaria" & Guid.NewGuid().ToString("N"))).FullName
        File.WriteAllText(Path.Combine(folder, "tool.exe"), "")
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder)
        Try
            Assert.True(CommandPathResolver.IsInEnvironmentPath("tool.exe"))
            Assert.False(CommandPathResolver.IsInEnvironmentPath("gone.exe"))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
