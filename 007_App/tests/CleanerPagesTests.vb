Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

' The cleaner pages' rows, their scan threads, the option panels' stored values and the update page's wait window.
Public Class CleanerPagesTests

    Private Shared Sub Click(ByVal control As Control)
        control.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ' The junk scanner's profile-drive check fails here (the variable's hidden name is blank): the failure is logged
    ' and ends that scan, not the program.
    <Fact>
    Public Sub AFailureOnAScanThreadIsLoggedAndEndsTheScan()
        Directory.CreateDirectory(NorlaRia.Base.CONSTS.APP_DATA_DIR)
        Dim log = NorlaRia.Base.CONSTS.DEBUG_FILE, before = If(File.Exists(log), New FileInfo(log).Length, 0)
        Dim scanner As New Dialogs.FileScanner(Path.GetTempPath())
        Dim done As New ManualResetEvent(False)
        AddHandler scanner.Done, Sub(s, e) done.Set()
        OptimizeTool.OptiToolSettings.HardScan = True
        Try
            scanner.StartScanning()
            Assert.True(done.WaitOne(60000))
        Finally
            OptimizeTool.OptiToolSettings.HardScan = False
        End Try
        Assert.False(scanner.IsRunning)
        Assert.Contains("NullReferenceException", File.ReadAllText(log).Substring(CInt(before)))
    End Sub

    ' A registry-cleaner row: its count link lists the findings with check boxes, an unticked row cleans nothing,
    ' and the row's clean link deletes the ticked findings and keeps the unticked one.
    <Fact>
    Public Sub ARowListsItsFindingsAndKeepsTheUntickedOnes()
        Registry.CurrentUser.SetValue("cleanerKept", "/no/such/dir/kept.exe")
        Registry.CurrentUser.SetValue("cleanerGone", "/no/such/dir/gone.exe")
        Dim box As New Controls.ItemCheckBox() With {.Checked = True}
        Dim countLink As New Controls.HyperLinkLabel(), cleanLink As New Controls.HyperLinkLabel() With {.Enabled = False}
        Dim row As New ListViews.CheckItem(Of Removal.RegistryItemFoundEventArgs)(box, countLink, New Label(), New Scanning.RegistryDecodingScanner(), New Forms.ProgressRadar(), cleanLink)
        Dim done As New AutoResetEvent(False)
        row.AddCleanFinishedHandler(Sub(s, e) done.Set())
        Try
            row.RunCleaning()
            Assert.True(done.WaitOne(120000))
            Assert.True(cleanLink.Enabled)
            Dim listed As New List(Of String)
            Using t As New System.Windows.Forms.Timer() With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       Dim list = Application.OpenForms.OfType(Of ListViews.FileListForm)().FirstOrDefault()
                                       If list Is Nothing Then Return
                                       For Each item As ListViewItem In list.Controls.OfType(Of ListView)().First().Items
                                           listed.Add(item.SubItems(1).Text)
                                           If item.SubItems(1).Text = "cleanerKept" Then item.Checked = False
                                       Next
                                       list.Close()
                                   End Sub
                t.Start()
                Click(countLink)
            End Using
            Assert.Contains("cleanerKept", listed)
            Assert.Contains("cleanerGone", listed)
            box.Checked = False
            Click(cleanLink)
            Assert.False(row.IsInProgress())
            Assert.NotNull(Registry.CurrentUser.GetValue("cleanerGone"))
            box.Checked = True
            Click(cleanLink)
            Assert.True(done.WaitOne(120000))
            Assert.NotNull(Registry.CurrentUser.GetValue("cleanerKept"))
            Assert.Null(Registry.CurrentUser.GetValue("cleanerGone"))
        Finally
            Registry.CurrentUser.DeleteValue("cleanerKept", False)
            Registry.CurrentUser.DeleteValue("cleanerGone", False)
        End Try
    End Sub

    ' Ticking one option of the options panel leaves the others as they were, also when the panel is built again;
    ' the tuning panel's buffer sizes keep one value each.
    <Fact>
    Public Sub EachSettingKeepsItsOwnValue()
        Dim boxes = Function(panel As Control) {"chkAutoStart", "chkTray"}.Select(Function(name) DirectCast(panel.Controls.Find(name, True)(0), CheckBox)).ToArray()
        Using panel As New OptionsPanel()
            boxes(panel)(1).Checked = False
            boxes(panel)(0).Checked = True
        End Using
        Using panel As New OptionsPanel()
            Assert.True(boxes(panel)(0).Checked)
            Assert.False(boxes(panel)(1).Checked)
        End Using
        Dim sizes As New RegistryValueStore()
        sizes.SetPrimaryValue(1500)
        sizes.SetSecondaryValue(64)
        Assert.Equal(1500, sizes.GetPrimaryValue())
    End Sub

    ' The update click with no items shows the wait window on its own thread and closes it at once: done a few times
    ' (the race is by timing), each window closes and the program runs on.
    <Fact>
    Public Sub AnUpdateWithNoItemsClosesItsWaitWindow()
        Using page As New App.Scanning.UpdateForm()
            ' One update at a time: the wait window is one shared instance.
            For i As Integer = 1 To 8
                page.StartUpdateNow()
                Thread.Sleep(500)
            Next
            Dim waited = Stopwatch.StartNew()
            Do
                Thread.Sleep(200)
                Application.DoEvents()
            Loop While waited.ElapsedMilliseconds < 3000 OrElse (Application.OpenForms.OfType(Of Forms.SplashForm)().Any() AndAlso waited.ElapsedMilliseconds < 30000)
            Assert.Empty(Application.OpenForms.OfType(Of Forms.SplashForm)())
        End Using
    End Sub

End Class
