Imports System.Reflection
Imports System.Drawing

Public Class SystemPagesTests

    ' Shows a page inside its navigation tree in a window already open, as the main window does.
    Private Shared Function Show(ByVal page As ExpandablePanel) As Form
        Dim host As New Form() With {.Size = New Size(760, 520)}
        Dim content As New Panel() With {.Location = New Point(211, 20), .Size = New Size(531, 416)}
        host.Controls.Add(content)
        host.Show()
        Dim view As New ItemStackPanel("", True, page) With {.Size = content.Size, .Dock = DockStyle.Fill}
        content.Controls.Add(view)
        view.MeasureContentHeight()
        view.ApplyToItems()
        Application.DoEvents()
        Return host
    End Function

    ' The defrag page (c1) has one row per drive, however often its handle is created.
    <Fact>
    Public Sub DefragPageShowsOneRowPerDrive()
        Dim page As New App.Benchmark.BenchmarkForm()
        Using host = Show(page)
            Dim list = CType(GetType(App.Benchmark.BenchmarkForm).GetField("listView", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), ListView)
            Assert.Equal(Entries.EntryLoader.LoadZones().Length, list.Items.Count)
        End Using
    End Sub

    ' The junk-file page (el) has one row (box, count link, clean link) per drive, however often its handle is created.
    <Fact>
    Public Sub JunkPageShowsOneRowPerDrive()
        Dim page As New Dialogs.ItemScanView()
        Using host = Show(page)
            Dim tree = CType(GetType(Dialogs.ItemScanView).GetField("itemsTree", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(page), Control)
            Assert.Equal(3 * __n19581e27de7ced00ff1ce50b.__n6b86b273ff34fce19d6b804e.__n535fa30d7e25dd8a49f15367().Length, tree.Controls.Count)
        End Using
    End Sub

    ' A start with no row ticked only shows the "nothing selected" box; the next start, with a row ticked, scans it.
    <Fact>
    Public Sub AStartWithNothingTickedLeavesTheNextStartToScan()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim page As New Dialogs.ItemScanView()
        Using host = Show(page), closer As New Timer() With {.Interval = 300, .Enabled = True}
            Dim boxes = CType(GetType(Dialogs.ItemScanView).GetField("checkBoxes", flags).GetValue(page), List(Of ListViews.CheckItem(Of TrashElementUIComponent))).Select(Function(row) row.GetData()).ToList()
            Dim start = CType(GetType(Dialogs.ItemScanView).GetMethod("GetStartScan", flags).Invoke(page, Nothing), Control)
            Dim click = Sub() GetType(Control).GetMethod("OnClick", flags).Invoke(start, {EventArgs.Empty})
            Dim shown As Integer = 0
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.OfType(Of NorlaRia.Base.MessageForm)().ToList()
                                            shown += 1
                                            box.Close()
                                        Next
                                    End Sub
            boxes.ForEach(Sub(box) box.Checked = False)
            click()
            Assert.Equal(1, shown)
            boxes(0).Checked = True
            click()
            Assert.False(boxes(0).Enabled)
            click()
        End Using
    End Sub

    ' The monitor settings dialog offers the interval's choices (30 to 360 by 30) and stores the one clicked.
    <Fact>
    Public Sub MonitorSettingsOfferTheIntervalsAndStoreTheChosenOne()
        Dim stored = SettingsStore.Read("")
        Try
            Using form As New InfoForm()
                Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
                Dim panel = GetType(InfoForm).GetField("toolbarsListPanel", flags).GetValue(form)
                Dim links = CType(GetType(LinkListPanel2).GetField("_linkLabels", flags).GetValue(panel), List(Of LinkLabel))
                Assert.Equal(Enumerable.Range(1, 12).Select(Function(i) i * 30), links.Select(Function(l) CInt(l.Tag)))
                GetType(LinkListPanel2).GetMethod("LinkLabel_LinkClicked", flags).Invoke(panel, {links.Last(), Nothing})
                Assert.Equal(360, InfoForm.UpdateInterval.GetValue())
            End Using
        Finally
            SettingsStore.Write("", stored)
        End Try
    End Sub

    ' A pager filled while it is small lays its items out again once it has grown.
    <Fact>
    Public Sub PagerLaysItsItemsOutAgainWhenResized()
        Using pager As New PagingControl() With {.Size = New Size(300, 60), .ItemSpacing = 10}
            pager.SetItems(New Label() With {.Height = 40}, New Label() With {.Height = 40}, New Label() With {.Height = 40})
            pager.Size = New Size(300, 400)
            Assert.Equal(3, pager.GetPanelControls().Length)
            Assert.Equal(1, pager.GetPageCount())
        End Using
    End Sub

End Class
