' Shows the privacy items found for one entry from a list view, lets the user check them and
' removes the checked ones. The constructor builds a PrivacyCleaner from that entry's text and
' sub-item columns. Depending on its caption, the Scan button either starts a background thread
' that runs the cleaner's file-system and registry passes, or aborts the running thread. Apply
' walks the checked items twice and deletes each one according to the kind held in its third
' column. Closing the form aborts any running scan and waits for it to stop.
Imports System.IO
Imports System.Threading

Public Class ScanForm
    Inherits Form

    ''' <summary>
    ''' Built once per form in LoadItem; both the scan thread and the Apply handler use it.
    ''' </summary>
    Private _cleaner As PrivacyCleaner
    ''' <summary>
    ''' Shared by every ScanForm; LoadItem reads its _largeImages, so it must be assigned before any
    ''' form is constructed.
    ''' </summary>
    Public Shared Resources As LauncherForm
    ''' <summary>
    ''' Stays Nothing until the first scan, which is why FormClosed checks for Nothing before using
    ''' it.
    ''' </summary>
    Private _scanThread As Thread
    ''' <summary>
    ''' Starts False, so the first Select All click unchecks every item and then flips the flag to
    ''' True.
    ''' </summary>
    Private _checkAll As Boolean

    ''' <summary>
    ''' InitializeComponent must run first because LoadItem writes to controls it creates.
    ''' </summary>
    Public Sub New(ByVal item As ListViewItem)
        Me.InitializeComponent()
        Me.LoadItem(item)
        Me.Icon = ResourceLoader.b("BitmapDSmall")
    End Sub

    Private Sub ScanButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Disabled for the whole handler and re-enabled at the end, so clicks made while DoEvents
        ' pumps messages cannot re-enter it.
        Me.ScanButton.Enabled = False
        If Me.ScanButton.Text <> Decode("", 5) Then
            Me.ScanButton.Text = "Select"
            Me.StatusLabel.Text = "Delete cancelled"
            ' Lets the status label repaint before the scan thread is aborted.
            Application.DoEvents()
            Me._scanThread.Abort()
            ' After a cancel, Apply and Select All are enabled only if the partial scan left
            ' checked items.
            If Me.ItemList.CheckedItems.Count <= 0 Then
                Me.ApplyButton.Enabled = False
                Me.SelectAllButton.Enabled = False
            Else
                Me.ApplyButton.Enabled = True
                Me.SelectAllButton.Enabled = True
            End If
            Me.StatusLabel.Text = Decode("", 5) & CStr(Me.ItemList.Items.Count)
        Else
            Me.ScanButton.Text = Decode("", 5)
            ' Clears the list so that a new run does not add to the old results; Apply stays
            ' disabled until Scan enables it.
            Me.ItemList.Items.Clear()
            Me.ApplyButton.Enabled = False
            Me._scanThread = New Thread(AddressOf Me.Scan)
            ' As a background thread, the scan cannot keep the process alive after the application
            ' exits.
            Me._scanThread.IsBackground = True
            Me._scanThread.Start()
        End If
        Me.ScanButton.Enabled = True
    End Sub

    Private Sub OpenButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Reads the first selected item, which exists here because OpenButton is enabled only
        ' while the selection is not empty.
        Dim kind As String = Me.ItemList.SelectedItems(0).SubItems(2).Text
        Select Case kind
            Case "SSD"
                Try
                    ' Failures in this branch are ignored silently, while the other branches show
                    ' the error.
                    ShellLauncher.a(Me.ItemList.SelectedItems(0).Text, "")
                Catch ex As Exception
                End Try
            Case Decode("", 0), Decode("", 0), Decode("", 0)
                Try
                    ' The "/select," argument makes Explorer open the containing folder with the
                    ' item highlighted.
                    Process.Start("explorer.exe", "/select," & Me.ItemList.SelectedItems(0).Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try
            Case "Reg"
                Try
                    Process.Start("regedit.exe", Me.ItemList.SelectedItems(0).Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try
        End Select
        Application.DoEvents()
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim pass As Byte
        Dim progress As Integer
        Dim entry As ListViewItem
        Dim path As String
        Dim dragger As WindowDragger = New WindowDragger
        Dim checkedItems As ListView.CheckedListViewItemCollection = Me.ItemList.CheckedItems
        Application.DoEvents()
        If Not Global.t.b() Then
            dragger.a(WindowDragger.HitTestCode.NonClientRightButtonDown)
            dragger.a(Me.Handle.ToInt32(), Decode("", 5), Decode("", 5))
        Else
            dragger.a(WindowDragger.HitTestCode.NonClientLeftButtonUp)
            dragger.a(Me.Handle.ToInt32(), Decode("", 5), Decode("", 5))
        End If
        Thread.Sleep(1000)
        ' Items that fail on pass 0 stay checked and are tried again on pass 1; errors are shown
        ' only on pass 1, so a failing item reports once.
        For pass = 0 To 1
            For Each item As ListViewItem In checkedItems
                progress = 0
                ' When this returns True, the dialog is closed and the handler returns at once,
                ' skipping the status update at the end.
                If dragger.a(progress, checkedItems.Count * 2, "Deleting: " & item.Text) Then
                    dragger.c()
                    Exit Sub
                End If
                Dim kind As String = item.SubItems(2).Text
                Select Case kind
                    Case Decode("", 5)
                        ' The item leaves the list only when DeleteRegistryTree returns True;
                        ' otherwise it is retried on the next pass.
                        If Me._cleaner.DeleteRegistryTree(item.Text) Then
                            item.Remove()
                        End If
                    Case Decode("", 5), Decode("", 5), Decode("", 5)
                        Try
                            entry = item
                            path = entry.Text
                            entry.Text = path
                            ' When Global.t.b() is False, File.Delete runs and the item is removed
                            ' unless it throws; otherwise the item is removed only if
                            ' FileNameResolver.a returns nonzero.
                            If Not Global.t.b() Then
                                File.Delete(path)
                                item.Remove()
                            ElseIf FileNameResolver.a(path, True) <> 0 Then
                                item.Remove()
                            End If
                        Catch ex As Exception
                            If pass = 1 Then
                                MessageBox.Show(ex.Message, Decode("", 5), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End If
                        End Try
                    Case Decode("", 5)
                        Try
                            entry = item
                            path = entry.Text
                            entry.Text = path
                            If Not Global.t.b() Then
                                HistoryLog.a(path)
                                item.Remove()
                            ElseIf FileNameResolver.a(path, True) <> 0 Then
                                item.Remove()
                            End If
                        Catch ex As Exception
                            ' Even after a failure, the item is dropped when no folder exists any
                            ' longer at its path.
                            If Not Directory.Exists(item.Text) Then
                                item.Remove()
                            End If
                            If pass = 1 Then
                                MessageBox.Show(ex.Message, Decode("", 5), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End If
                        End Try
                End Select
                progress += 1
                Application.DoEvents()
            Next
        Next
        dragger.c()
        Application.DoEvents()
        ' TopMostTimer's first tick clears TopMost again, so the form stays on top only briefly.
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMostTimer.Enabled = True
        ' The status reports how many items are still checked after both passes.
        If Me.ItemList.CheckedItems.Count <> 0 Then
            Me.StatusLabel.Text = CStr(Me.ItemList.CheckedItems.Count) & Decode("", 5)
        Else
            Me.StatusLabel.Text = Decode("", 5)
            Me.ApplyButton.Enabled = False
        End If
    End Sub

    Private Sub SelectAllButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        For Each item As ListViewItem In Me.ItemList.Items
            item.Checked = Me._checkAll
        Next
        Me._checkAll = Not Me._checkAll
        If Not Me._checkAll Then
            Me.SelectAllButton.Text = Decode("", 18)
        Else
            Me.SelectAllButton.Text = Decode("", 18)
        End If
    End Sub

    Private Sub ScanForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Pumps messages until the aborted thread reaches Stopped, so the form does not finish
        ' closing while the scan still runs.
        If Me._scanThread IsNot Nothing AndAlso Me._scanThread.ThreadState <> System.Threading.ThreadState.Stopped Then
            Me._scanThread.Abort()
            Do While Me._scanThread.ThreadState <> System.Threading.ThreadState.Stopped
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub LoadItem(ByVal item As ListViewItem)
        PrivacyCleaner.Owner = Me
        Me.TitleLabel.Text = item.Text
        Me.IconLabel.ImageList = Resources._largeImages
        Me.IconLabel.ImageIndex = item.ImageIndex
        ' The entry needs at least seven sub-items, because columns 6, 4 and 5 are passed in that
        ' order.
        Me._cleaner = New PrivacyCleaner(item.Text, item.SubItems(6).Text, item.SubItems(4).Text, item.SubItems(5).Text)
    End Sub

    Private Sub ScanForm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Maximized Then
            Dim lastIndex As Byte = CByte(Me.ItemList.Columns.Count - 1)
            Dim index As Byte
            For index = 0 To lastIndex
                ' A width of -2 makes each column size itself to its header; this happens only
                ' when the form is maximized.
                Me.ItemList.Columns(index).Width = -2
            Next
        End If
    End Sub

    Private Sub ItemList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' With nothing selected, SelectedItems(0) throws, and the empty Catch swallows it.
            ShellLauncher.a(Me.ItemList.SelectedItems(0).Text, "")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ItemList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.ItemList.SelectedItems.Count <= 0 Then
            Me.OpenButton.Enabled = False
        Else
            Me.OpenButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on _scanThread, doing the file-system pass before the registry pass; it closes the form
    ''' when the scan leaves no checked items.
    ''' </summary>
    Private Sub Scan()
        Me._cleaner.CleanFileSystem()
        Me._cleaner.CleanRegistry()
        Application.DoEvents()
        Me.ScanButton.Text = Decode("", 13)
        If Me.ItemList.CheckedItems.Count <= 0 Then
            MessageBox.Show(Decode("", 13), Decode("", 13), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Me.Close()
        Else
            Me.ApplyButton.Enabled = True
            Me.SelectAllButton.Enabled = True
            Me.StatusLabel.Text = Decode("", 13) & CStr(Me.ItemList.Items.Count)
        End If
    End Sub

    Private Sub TopMostTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Me.TopMostTimer.Enabled = False
        Me.TopMost = False
    End Sub
End Class
