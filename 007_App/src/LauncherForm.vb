Imports System.Threading

''' <summary>
''' Installed applications list form.
''' </summary>
Public Class LauncherForm

    ' Is a list item focused.
    Private FocusFlag As Boolean
    ' Thread definiton.
    Private _sourceThread As System.Threading.Thread
    ' Is it first time.
    Private _isFirstTime As Boolean
    ' Application collector.
    Private _scanner As ProgramScanner
    Private _windowsFolder As String = System.IO.Directory.GetParent(System.Environment.SystemDirectory).ToString

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        '
        Me.Icon = ResourceLoader.b("browse_applications.ico")
        btnUninstall.Glyph = ResourceLoader.a("installed_uninstall_local.gif")
        btnFix.Glyph = ResourceLoader.a("installed_fix_local.gif")
        btnSyncSources.Glyph = ResourceLoader.a("installed_fix_local.gif")
        subHardRemove.Glyph = ResourceLoader.a("execute_uninstall_local.gif")
        btnRefresh.Glyph = ResourceLoader.a("installed_details_local.gif")
    End Sub

    ''' <summary>
    ''' When form is being loaded.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub LauncherForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False
        LookupForm.SharedData = Me
        ScanForm.Resources = Me
        _scanner = New ProgramScanner()
        Me._isFirstTime = True
        '
        LookupForm.SharedData = Me
        ScanForm.Resources = Me
        _scanner = New ProgramScanner()
        '
        Me.chkSyncSources.Down = RegistryHelper.AutoStartEnabled()
        Me.chkHardRemoveMode.Down = RegistryHelper.ShowNotifications()
        '
        Application.DoEvents()
        '
        loadTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' When form is being closed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub LauncherForm_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' How was a last form's state.
            _scanner.ExportListItems(ItemListView)
            Application.DoEvents()
            ' Save settings.
            RegistryHelper.CloseRootKeys()
        Catch ex As Exception
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Set source data in threat.
    ''' </summary>
    Private Sub SetSourceInThreat()
        Dim item As ListViewItem

        Try
            ' For every item in a list.
            For Each item In Me.ItemListView.Items
                ' Try set source data.
                Try
                    ' Set source data in list view.
                    item.SubItems(1).Text = _scanner.FormatEntrySize(item.SubItems(8).Text, _
                                                 item.SubItems(4).Text, _
                                                 item.SubItems(5).Text)
                    ' Do doEvents...
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As Exception
                    ' Do nothing, silently omit broken data.
                    Continue For
                End Try
            Next
        Catch ex As InvalidOperationException
            ' Refresh refilled the list; the thread it starts fills in the new items.
        End Try
    End Sub

    ''' <summary>
    ''' List applications and set data in threat.
    ''' </summary>
    Private Sub ListApplications()
        Dim frm As MessageForm
        ' Set cursors.
        Me.Cursor = Cursors.WaitCursor
        ' Set begin update.
        Me.ItemListView.BeginUpdate()
        ' Show wait form.
        frm = New MessageForm()

        frm.Show(Me)
        System.Windows.Forms.Application.DoEvents()
        ' List items. Clear listview.
        Me.ItemListView.Items.Clear()
        ' Set small images.
        Me._smallImages.Images.Clear()
        Me._smallImages.ImageSize = New Size(16, 16)
        Me._largeImages.Images.Clear()
        Me._largeImages.ImageSize = New Size(32, 32)
        ' Add images to list.
        Me._smallImages.Images.Add(ResourceLoader.b("installed_applications.ico"))
        Me._largeImages.Images.Add(ResourceLoader.b("installed_applications.ico"))
        ' do events
        System.Windows.Forms.Application.DoEvents()
        ' Add new items.
        Me._scanner.LoadProgramList(Me.ItemListView, Me._smallImages, Me._largeImages)
        ' Do event
        System.Windows.Forms.Application.DoEvents()
        frm.Close()
        ' End of list update.
        Me.ItemListView.EndUpdate()
        ' do events
        System.Windows.Forms.Application.DoEvents()
        ' Try else method halts until all data is fully populated.
        Try
            _sourceThread = New System.Threading.Thread(New ThreadStart(AddressOf Me.SetSourceInThreat))
            ' Set background setting.
            _sourceThread.IsBackground = True
            ' Begin threat.
            _sourceThread.Start()
        Catch ex As Exception
            ' Silently omit.
        End Try
        '
        Me.CheckSelection()
        ' Set focus validator.
        Me.ValidateFocus()
        ' set cursor
        Me.Cursor = Cursors.Default
    End Sub

#Region "Form event handlers"

    ''' <summary>
    ''' Column click.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ItemListView_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' Sort column.
        ListViewItemComparer.OnColumnClick(Me.ItemListView, e)
    End Sub

    ''' <summary>
    ''' Mouse up.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ItemListView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.CheckSelection()
    End Sub

    ''' <summary>
    ''' Selection changed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ValidateFocus()
    End Sub

    ''' <summary>
    ''' Uninstall.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Uninstall()
        ' Sentence.
        Dim message As String
        ' Add item to a list with applications to remove.
        message = "This command will simply remove data from a windows registry for a selected application: '" & _
                  Me.ItemListView.SelectedItems.Item(0).Text & "'. Are you sure you want to continue ?"

        ' Ask for confirmation.
        If System.Windows.Forms.MessageBox.Show(message, "Uninstall ?", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
            Return
        End If

        ' Remove application information from a registry.
        If Not RegistryHelper.DeleteMachineKeyTree(Me.ItemListView.SelectedItems(0).SubItems(8).Text & " Mode end" & Me.ItemListView.SelectedItems(0).SubItems(4).Text) Then
            ' Do nothing.
            Return
        End If

        ' Remove selected application from a list.
        SelectionRemover.a(Me.ItemListView)
    End Sub

    ''' <summary>
    ''' Check selection before uninstall or hard remove.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSelection()
        ' Check if no application is selected.
        If Me.ItemListView.SelectedItems.Count = 0 Then
            Me.FocusFlag = False
        End If

        Me.ValidateFocus(Me.FocusFlag)
    End Sub

    ''' <summary>
    ''' Validate selection.
    ''' </summary>
    Private Sub ValidateFocus()
        ' Sentence for status bar info.
        Dim sentence As String

        ' Check if any application is selected.
        If Me.ItemListView.SelectedItems.Count > 0 Then
            ' Set focus flag.
            Me.FocusFlag = True
            ' Set status bar info.
            sentence = "Selected application: " & Me.ItemListView.SelectedItems.Item(0).Text & " version: " & Me.ItemListView.SelectedItems.Item(0).SubItems(3).Text
            ' Set status bar text.
            Me.lblStatus.Caption = sentence
            ' put focus on a listview.
            Me.ItemListView.Focus()
        Else
            Me.FocusFlag = False
        End If
        ' Make validation.
        Me.ValidateFocus(Me.FocusFlag)
    End Sub

    ''' <summary>
    ''' Validate focus.
    ''' </summary>
    ''' <param name="h"></param>
    Private Sub ValidateFocus(ByVal h As Boolean)
        Me.btnUninstall.Enabled = h
        Me.btnFix.Enabled = h
        Me.btnSyncSources.Enabled = h
    End Sub

    ''' <summary>
    ''' Data change.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stop a timer.
        Me.loadTimer.Dispose()
        ' Populate list view with list of applications.
        Me.ListApplications()
        '
        Me._isFirstTime = False
    End Sub

    ''' <summary>
    ''' Run uninstall program of a selected application.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RunCommand()
        '
        ' Requires a actual item.
        '
        Dim foo As ListViewItem
        foo = Me.ItemListView.SelectedItems(0)
        '
        ' try to run install program
        '
        Try
            Shell(foo.SubItems(3).Text, AppWinStyle.NormalFocus, True, -1)
        Catch ex As Exception
            ' return message
            System.Windows.Forms.MessageBox.Show(ex.Message & System.Environment.NewLine & "Application path: " & System.Environment.NewLine & "Attempt to find new app source ... Does not help now.", "Could not run source path ?", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' get status
        Application.DoEvents()
        '
        ' just populate
        '
        Dim el As ScanForm
        el = New ScanForm(foo)
        el.ShowDialog()
        '
        ' do status
        Application.DoEvents()
        '
        ' Remove from a list when application information is no more in a registry.
        If Not RegistryHelper.MachineKeyExists(foo.SubItems(8).Text & " Mode end" & foo.SubItems(4).Text) Then
            SelectionRemover.a(Me.ItemListView)
        End If
    End Sub

#End Region

#Region "Handles"

    ''' <summary>
    ''' Handles uninstall exe.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Uninstall_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.RunCommand()
    End Sub

    ''' <summary>
    ''' Handles normal uninstall (no registry clean).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RegUninstall_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Me.Uninstall()
    End Sub

    ''' <summary>
    ''' Handles sources lookup.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SyncSource_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Call New LookupForm().ShowDialog()
    End Sub

    ''' <summary>
    ''' Sync sources.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Sync_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        '
        ' copy
        '
        RegistryHelper.AutoStartEnabled = Me.chkSyncSources.Down
        '
        ' make collect
        '
        Me._scanner.HighlightListItems(Me.ItemListView)
    End Sub

    ''' <summary>
    ''' Hard remove mode.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HardRemoveMode_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' enable
        '
        RegistryHelper.ShowNotifications = Me.chkHardRemoveMode.Down
        '
        If Me._isFirstTime = False Then
            '
            ' need to populate again all applications to list view
            '
            Me.ListApplications()
        End If
        ' set data
        Me._isFirstTime = False
    End Sub

    ''' <summary>
    ''' Both lists.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListApplications_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' sources
        '
        Me.ItemListView.View = System.Windows.Forms.View.LargeIcon
        ' sources list
        '
        Me.btnListApplications.Down = True
        Me.btnListDetails.Down = False
        Me.btnListSources.Down = False
    End Sub

    ''' <summary>
    ''' Details.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListDetails_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' details
        '
        Me.ItemListView.View = System.Windows.Forms.View.List
        ' sources list
        '
        Me.btnListApplications.Down = False
        Me.btnListDetails.Down = True
        Me.btnListSources.Down = False
    End Sub

    Private Sub SourcesList_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' details
        '
        Me.ItemListView.View = System.Windows.Forms.View.Details
        ' sources list
        '
        Me.btnListApplications.Down = False
        Me.btnListDetails.Down = False
        Me.btnListSources.Down = True
    End Sub

    ''' <summary>
    ''' handle refresh
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Refresh_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        '
        ' populate
        '
        Me.ListApplications()
    End Sub

    Private Sub ItemListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.ItemListView.SelectedItems.Count > 0 Then
            Me.RunCommand()
        End If
    End Sub

#End Region

End Class
