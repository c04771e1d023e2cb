' Shows details of one process chosen from a process tree: a combo box is filled from the tree's
' nodes, and the chosen entry's process ID and file path drive four tab pages (general info,
' version info, loaded modules and threads). The combo items, _processIds and _filePaths are
' parallel lists that share one index, and that index is set during a single timer tick after the
' form loads. Changing the combo selection resolves the live Process into _process and then
' reloads whichever tab is showing. The modules tab also offers actions on a chosen module:
' checking it with an external task-list query, opening its folder, or unloading it through a
' helper program.
Imports System.IO

Public Class ProcessMonitorForm

    ''' <summary>
    ''' File paths of the combo entries, kept at the same index as the combo items and _processIds.
    ''' </summary>
    Private _filePaths As ArrayList
    ''' <summary>
    ''' Process IDs as text, one per combo entry at the matching index; the text is parsed with CInt
    ''' when an entry is chosen.
    ''' </summary>
    Private _processIds As ArrayList

    ''' <summary>
    ''' Index of the combo entry whose tree node has focus, applied after the combo is filled; it
    ''' stays 0 if no node has focus.
    ''' </summary>
    Private _selectedIndex As Short

    ''' <summary>
    ''' Source tree form, used for its nodes, its focused node and its state images.
    ''' </summary>
    Private _processTree As ProcessTreeForm

    ''' <summary>
    ''' Scratch fields holding one node's three values while it is added; each is reset to empty if
    ''' its lookup throws.
    ''' </summary>
    Private _nodePath As String
    Private _nodeProcessId As String
    Private _nodeName As String

    ''' <summary>
    ''' Path and ID of the current combo selection, empty when the lookup by index fails.
    ''' </summary>
    Private _filePath As String
    Private _processId As String

    ''' <summary>
    ''' Live process for the current selection, or Nothing when the ID can't be parsed or the
    ''' process no longer exists; every loader reads it.
    ''' </summary>
    Private _process As Process

    ''' <summary>
    ''' Index of the last added combo entry; starting at -1 makes the first entry index 0, the
    ''' second index 1, and so on.
    ''' </summary>
    Private _itemCount As Short = -1

    ''' <summary>
    ''' The lists are created before InitializeComponent and the tree reference is stored; the combo
    ''' itself is filled later by LoadTimer_Tick.
    ''' </summary>
    Public Sub New(ByVal processTree As ProcessTreeForm)
        MyBase.New()

        _processIds = New ArrayList
        _filePaths = New ArrayList
        _nodeName = ""
        _nodeProcessId = ""
        _nodePath = ""
        InitializeComponent()
        _processTree = processTree
    End Sub

    ''' <summary>
    ''' Appends one row to the list view, with values(0) as the item text and later elements as
    ''' subitems.
    ''' </summary>
    Private Shared Sub AddRow(ByVal values As String(), ByVal listView_0 As ListView)
        Dim listViewItem As ListViewItem = New ListViewItem(values)
        listView_0.Items.Add(listViewItem)
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' Column 0 of the selected module row goes into path and column 1, the file path filled by
    ''' LoadModules, goes into name; both feed the confirmation and the helper's arguments.
    ''' </summary>
    Private Sub UnloadButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Const l_len As Short = 16
        Dim process As Process
        Dim sr As StreamReader
        Dim processName As String, name As String
        Dim path As String

        processName = cmbProcess.Text
        ' Nothing happens without a selected module row.
        If lvModules.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        name = lvModules.SelectedItems(0).SubItems(1).Text
        path = lvModules.SelectedItems(0).Text
        Dim found As Boolean = False
        ' The helper runs only after a Yes in the confirmation box.
        If MessageBox.Show(Decode(": ", l_len) & path & Decode("?", l_len), Decode("  ", l_len), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            process = New Process
            ' Standard output must be redirected, and that needs UseShellExecute off, because
            ' success is judged by reading the helper's output.
            process.StartInfo.UseShellExecute = False
            process.StartInfo.RedirectStandardOutput = True
            process.StartInfo.CreateNoWindow = True
            process.StartInfo.FileName = Decode("dllhost.exe", l_len)
            ' Arguments are the combo text followed by the module's file path, which is placed in
            ' quotes so spaces inside it survive.
            process.StartInfo.Arguments = processName & Decode(" """, l_len) & name & Decode("""", l_len)

            process.Start()
            sr = process.StandardOutput
            ' Output is read line by line and lower-cased, and reading stops at the first line
            ' holding the decoded marker; DoEvents keeps the form responsive while the helper
            ' runs.
            While Not sr.EndOfStream
                If sr.ReadLine.ToLower.Contains(Decode("fault", l_len)) Then
                    found = True
                    Exit While
                End If
                Application.DoEvents()
            End While
            ' With no marker line an error box is shown and the row stays; with it, the row is
            ' removed from the list.
            If Not found Then
                MessageBox.Show(Decode("    .", l_len), Decode("   .", l_len), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Else
                RemoveSelectedItems(lvModules)
            End If

            sr.Close()
            process.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the folder of the selected module through an external program, passing a decoded
    ''' prefix and the file path from column 1; any failure is logged instead of shown.
    ''' </summary>
    Private Sub OpenFolderButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Const l_len As Short = 5
        Try
            If lvModules.SelectedItems.Count = 0 Then
                ErrorLogger.ShowMessage(Decode("", l_len), Decode("", l_len))
                Return
            End If
            Process.Start(Decode("explorer.exe", l_len), Decode("/select,", l_len) & lvModules.SelectedItems(0).SubItems(1).Text)
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Drops the check menu just under the button's bottom-left corner, at (0, Height) in the
    ''' button's coordinates, and only for the left mouse button.
    ''' </summary>
    Private Sub CheckButton_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim point As Point

        If e.Button = MouseButtons.Left Then
            point = New Point(0, CType(sender, Control).Height)

            mnuCheck.Show(CType(sender, Control), point)
        End If
    End Sub

    ''' <summary>
    ''' Turns the combo index into the current selection: ID and path come from the parallel lists,
    ''' each becoming empty if the index is out of range.
    ''' </summary>
    Private Sub ProcessCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim index As Short
        Try
            index = CShort(cmbProcess.SelectedIndex)
            Try
                _processId = _processIds(index).ToString
            Catch
                _processId = ""
            End Try
            Try
                _filePath = _filePaths(index).ToString
            Catch
                _filePath = ""
            End Try
            ' With a path the process icon comes from that file; without one the tree's first
            ' state image is shown.
            If _filePath <> "" Then
                SystemInfoHelper.ShowImage(picProcessIcon, _filePath)
            Else
                picProcessIcon.Image = _processTree.StateImages.Images(0)
            End If
            Application.DoEvents()
            Try
                ' An empty or non-numeric ID makes CInt throw, and a process that has exited makes
                ' GetProcessById throw; either way _process becomes Nothing.
                _process = Process.GetProcessById(CInt(_processId))
            Catch
                _process = Nothing
            End Try
        Catch
        Finally
            ' In Finally so the visible tab and the module buttons refresh even when an earlier
            ' step failed.
            RefreshPage(sender, e)
            UpdateModuleButtons(Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Marks one module row with a status by querying the task list with the module's file path
    ''' (column 1) and company (column 2), then writes the verdict into column 3.
    ''' </summary>
    Private Shared Sub CheckModuleItem(ByVal item As ListViewItem)
        Const l_len As Short = 13
        Try
            ' A temporary status is written and the row scrolled into view before the query, and
            ' DoEvents repaints so the user sees which row is being checked.
            item.SubItems(3).Text = Decode(" ", l_len)
            Application.DoEvents()

            item.EnsureVisible()
            Application.DoEvents()
            Dim result As String = ProcessTreeForm.RunTaskList(item.SubItems(1).Text, item.SubItems(2).Text)
            ' If the lower-cased result holds the decoded marker, column 3 gets a plain decoded
            ' text and no colour. Otherwise an empty result gives maroon, a non-empty result with
            ' a company that doesn't contain the decoded name gives dark orange plus the result
            ' text, and one with that company gives red.
            If Not result.ToLower.Contains(Decode("no", l_len)) Then
                If result <> "" Then
                    If Not item.SubItems(2).Text.ToLower.Contains(Decode("microsoft", l_len)) Then
                        item.SubItems(3).Text = result
                        item.ForeColor = Color.DarkOrange
                    Else
                        item.SubItems(3).Text = Decode("ĳ / ", l_len)
                        item.ForeColor = Color.Red
                    End If
                Else
                    item.SubItems(3).Text = Decode("ѻ", l_len)
                    item.ForeColor = Color.Maroon
                End If
            Else
                item.SubItems(3).Text = Decode("", l_len)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A width of -2 makes WinForms size each column to fit both its contents and its header.
    ''' </summary>
    Private Shared Sub AutoSizeColumns(ByVal listView_0 As ListView)
        For b As Byte = 0 To listView_0.Columns.Count - 1
            listView_0.Columns(b).Width = -2
        Next b
    End Sub

    ''' <summary>
    ''' Filling is deferred to the timer's first tick so the form can appear before the tree is
    ''' walked.
    ''' </summary>
    Private Sub ProcessMonitorForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        tmrLoad.Enabled = True
    End Sub

    ''' <summary>
    ''' Walks a node's children depth-first, adding each child and then its own subtree, so combo
    ''' order matches a pre-order walk of the tree.
    ''' </summary>
    Private Sub AddNodes(ByVal tn_Node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Const l_len As Short = 13
        ' For a node with no children num2 is -1 and the loop body never runs, which ends the
        ' recursion.
        Dim num2 As Short = CShort((tn_Node.Nodes.Count - 1))

        For num As Short = 0 To num2
            Try
                Try
                    ' The three values are read by decoded column keys; a failed read gives an
                    ' empty string so the lists stay in step.
                    _nodeName = CStr(tn_Node.Nodes.Item(num).GetValue(Decode("Path;", l_len)))
                Catch
                    _nodeName = ""
                End Try
                Try
                    _nodeProcessId = CStr(tn_Node.Nodes.Item(num).GetValue(Decode("FullPath;", l_len)))
                Catch
                    _nodeProcessId = ""
                End Try
                Try
                    _nodePath = CStr(tn_Node.Nodes.Item(num).GetValue(Decode("Group;", l_len)))
                Catch
                    _nodePath = ""
                End Try
                ' These three adds keep the combo and both lists at the same index; _itemCount
                ' then holds that index, for example 0 for the first node added overall.
                cmbProcess.Items.Add(_nodeName)
                _processIds.Add(_nodeProcessId)
                _filePaths.Add(_nodePath)
                _itemCount += 1
                ' Node identity, not text, picks the entry to select, so repeated names can't pick
                ' the wrong one.
                If _processTree.Tree.FocusedNode Is tn_Node.Nodes.Item(num) Then
                    _selectedIndex = _itemCount
                End If
                AddNodes(tn_Node.Nodes.Item(num))
            Catch
            End Try
        Next num
    End Sub

    ''' <summary>
    ''' Fills the version tab with decoded labels and properties of the selected file's version
    ''' resource.
    ''' </summary>
    Private Sub LoadVersionInfo()
        Const l_len As Short = 14
        Dim str(1) As String
        Dim info As FileVersionInfo

        lvVersion.Items.Clear()
        ' Left outside the Try blocks, so an empty or missing path throws out of this method and
        ' the caller's handler stops the whole tab.
        info = FileVersionInfo.GetVersionInfo(_filePath)
        ' Each property sits in its own Try so one failing read skips only its row; the same
        ' two-element array is refilled for each row.
        Try
            str(1) = info.FileName
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.CompanyName
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.FileDescription
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.FileVersion
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.InternalName
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.LegalCopyright
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.OriginalFilename
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.ProductName
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.ProductVersion
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.Language
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
        Try
            str(1) = info.Comments
            str(0) = Decode("", l_len)
            AddRow(str, lvVersion)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Lists the process's modules with name, file path and company, one row each; the loop reads
    ''' modules from index 1.
    ''' </summary>
    Private Sub LoadModules()
        Dim str(3) As String
        Me.lvModules.Items.Clear()

        Dim loop1 As Integer
        For loop1 = 1 To (_process.Modules.Count - 1)
            Try
                str(0) = _process.Modules(loop1).ModuleName
                str(1) = _process.Modules(loop1).FileName
                ' A failed version read leaves str(2) as it was and the row is still added.
                Try
                    str(2) = System.Diagnostics.FileVersionInfo.GetVersionInfo(str(1)).CompanyName
                Catch
                End Try

                AddRow(str, Me.lvModules)
            Catch
            End Try
        Next loop1
    End Sub

    ''' <summary>
    ''' Fills the info tab with labelled values from _process, each in its own Try so inaccessible
    ''' properties, common for protected processes, skip only their row.
    ''' </summary>
    Private Sub LoadProcessInfo()
        Const l_len As Short = 10

        Dim str6(1) As String
        Me.lvInfo.Items.Clear()
        Dim proc As Process = _process

        Try
            str6(0) = Decode("", l_len)
            str6(1) = proc.MainWindowTitle
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("", l_len)
            str6(1) = proc.MainModule.ToString
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("", l_len)
            str6(1) = CStr(proc.Modules.Count)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode(" ", l_len)
            str6(1) = CStr(proc.Threads.Count)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode(" ", l_len)
            str6(1) = proc.Handle.ToString
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("", l_len)
            str6(1) = proc.MainWindowHandle.ToString
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("ʻ", l_len)
            ' Memory sizes are bytes divided by 1024 and rounded up, so 1500 bytes becomes 1.46
            ' and is shown as 2.
            str6(1) = CStr(Math.Ceiling((proc.NonpagedSystemMemorySize64 / 1024))) & Decode(" - ", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("", l_len)
            str6(1) = CStr(Math.Ceiling((proc.PagedMemorySize64 / 1024))) & Decode("", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("", l_len)
            str6(1) = CStr(Math.Ceiling((proc.PagedSystemMemorySize64 / 1024))) & Decode("", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("", l_len)
            str6(1) = CStr(Math.Ceiling((proc.PeakPagedMemorySize64 / 1024))) & Decode(" - ()", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode(" ", l_len)
            str6(1) = CStr(Math.Ceiling((proc.PeakVirtualMemorySize64 / 1024))) & Decode(" - ()", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode(" ()", l_len)
            str6(1) = CStr(Math.Ceiling((proc.PrivateMemorySize64 / 1024))) & Decode(" - ", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("  ()", l_len)
            str6(1) = CStr(Math.Ceiling((proc.VirtualMemorySize64 / 1024))) & Decode(" - ()", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode(" ", l_len)
            ' CPU times are whole seconds rounded down, so 12.9 seconds shows as 12.
            str6(1) = CStr(Math.Floor(proc.TotalProcessorTime.TotalSeconds)) & Decode(" ", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try
        Try
            str6(0) = Decode("  ", l_len)
            str6(1) = CStr(Math.Floor(proc.UserProcessorTime.TotalSeconds)) & Decode("  ", l_len)
            AddRow(str6, Me.lvInfo)
        Catch
        End Try

        ' Only clears the local alias; _process itself is kept for the other tabs.
        proc = Nothing
    End Sub

    ''' <summary>
    ''' Lists each thread's ID, start time, start address as a decimal number and state, skipping a
    ''' thread whose properties throw, for example a start time that can't be read.
    ''' </summary>
    Private Sub LoadThreads()
        Dim str(3) As String
        Me.lvThreads.Items.Clear()

        Dim loop1 As Integer
        For loop1 = 0 To (_process.Threads.Count - 1)
            Try
                str(0) = CStr(_process.Threads(loop1).Id)
                str(1) = CStr(_process.Threads(loop1).StartTime)
                str(2) = CStr(_process.Threads(loop1).StartAddress.ToInt64())
                str(3) = CStr(_process.Threads(loop1).ThreadState)

                AddRow(str, Me.lvThreads)
            Catch
            End Try
        Next loop1
    End Sub

    ''' <summary>
    ''' Column-click sorting is handed to the shared comparer helper.
    ''' </summary>
    Private Sub ModulesList_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        ListViewItemComparer.OnColumnClick(lvModules, e)
    End Sub

    ''' <summary>
    ''' With an empty module list every module action is disabled; otherwise all are enabled,
    ''' whatever the selection.
    ''' </summary>
    Private Sub UpdateModuleButtons(ByVal sender As Object, ByVal e As EventArgs)
        If Me.lvModules.Items.Count <= 0 Then
            Me.mnuCheckSelected.Enabled = False
            Me.btnUnload.Enabled = False
            Me.btnOpenFolder.Enabled = False
            Me.mnuModulesCheckSelected.Enabled = False
            Me.mnuUnload.Enabled = False
            Me.mnuOpenFolder.Enabled = False
        Else
            If Me.lvModules.SelectedItems.Count <= 0 Then
                Me.mnuCheckSelected.Enabled = True
                Me.btnUnload.Enabled = True
                Me.btnOpenFolder.Enabled = True
                Me.mnuModulesCheckSelected.Enabled = True
                Me.mnuUnload.Enabled = True
                Me.mnuOpenFolder.Enabled = True
            Else
                Me.mnuCheckSelected.Enabled = True
                Me.btnUnload.Enabled = True
                Me.btnOpenFolder.Enabled = True
                Me.mnuModulesCheckSelected.Enabled = True
                Me.mnuUnload.Enabled = True
                Me.mnuOpenFolder.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Menu forwarders pass Nothing because the target handlers ignore their arguments.
    ''' </summary>
    Private Sub ModulesCheckAllMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        CheckAllMenu_Click(Nothing, Nothing)
    End Sub

    Private Sub ModulesCheckSelectedMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        CheckSelectedMenu_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Reloads only the visible tab, matched by the tab page's name against decoded names, and sets
    ''' buttons to suit it: module actions only on the modules tab, with its count label shown.
    ''' </summary>
    Private Sub RefreshPage(ByVal sender As Object, ByVal e As EventArgs)
        Const l_len As Short = 7
        Try
            Select Case tabMain.SelectedTabPage.Name
                Case Decode("page1", l_len)
                    Me.lvInfo.Items.Clear()
                    LoadProcessInfo()
                    AutoSizeColumns(Me.lvInfo)
                    Me.btnOpenFolder.Enabled = False
                    Me.btnCheck.Enabled = False
                    Me.btnUnload.Enabled = False
                    Me.lblModuleCount.Visible = False

                Case Decode("page3", l_len)
                    ' The list is cleared here as well as inside LoadModules, and
                    ' UpdateModuleButtons must follow the load so it sees the new row count.
                    Me.lvModules.Items.Clear()
                    LoadModules()
                    UpdateModuleButtons(Nothing, Nothing)
                    Me.lblModuleCount.Text = Decode(": ", l_len) & Me.lvModules.Items.Count & Decode("", l_len)
                    Me.lblModuleCount.Visible = True
                    Me.btnCheck.Enabled = True

                Case Decode("page4", l_len)
                    Me.lvThreads.Items.Clear()
                    LoadThreads()
                    AutoSizeColumns(Me.lvThreads)
                    Me.btnOpenFolder.Enabled = False
                    Me.btnCheck.Enabled = False
                    Me.btnUnload.Enabled = False
                    Me.lblModuleCount.Visible = False

                Case Decode("page2", l_len)
                    Me.lvVersion.Items.Clear()
                    LoadVersionInfo()
                    AutoSizeColumns(Me.lvVersion)
                    Me.btnOpenFolder.Enabled = False
                    Me.btnCheck.Enabled = False
                    Me.btnUnload.Enabled = False
                    Me.lblModuleCount.Visible = False
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Disposing the timer first keeps this from running again, so the combo is filled once.
    ''' </summary>
    Private Sub LoadTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Const l_len As Short = 11

        tmrLoad.Dispose()

        ' Top-level nodes are handled here and their subtrees by AddNodes, with the same value
        ' reads and index bookkeeping.
        Dim num As Short = CShort((_processTree.Tree.Nodes.Count - 1))
        For num2 As Short = 0 To num
            Try
                Try
                    _nodeName = CStr(_processTree.Tree.Nodes.Item(num2).GetValue(Decode("Path;", l_len)))
                Catch
                    _nodeName = ""
                End Try
                Try
                    _nodeProcessId = CStr(_processTree.Tree.Nodes.Item(num2).GetValue(Decode("FullPath;", l_len)))
                Catch
                    _nodeProcessId = ""
                End Try
                Try
                    _nodePath = CStr(_processTree.Tree.Nodes.Item(num2).GetValue(Decode("Group;", l_len)))
                Catch
                    _nodePath = ""
                End Try

                cmbProcess.Items.Add(_nodeName)
                _processIds.Add(_nodeProcessId)
                _filePaths.Add(_nodePath)
                _itemCount += 1

                If _processTree.Tree.FocusedNode Is _processTree.Tree.Nodes.Item(num2) Then
                    _selectedIndex = _itemCount
                End If
                AddNodes(_processTree.Tree.Nodes.Item(num2))
            Catch
            End Try
        Next num2
        Try
            ' Setting the index raises SelectedIndexChanged, which loads the first tab data; the
            ' Try covers an empty combo, where index 0 is out of range.
            cmbProcess.SelectedIndex = _selectedIndex
        Catch
        End Try
    End Sub

    Private Sub UnloadMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        UnloadButton_Click(Nothing, Nothing)
    End Sub

    Private Sub OpenFolderMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        OpenFolderButton_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Checks every module row in list order; each row's failures are absorbed inside
    ''' CheckModuleItem.
    ''' </summary>
    Private Sub CheckAllMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            For Each item As ListViewItem In Me.lvModules.Items
                CheckModuleItem(item)
            Next
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected row is checked, even when several are selected.
    ''' </summary>
    Private Sub CheckSelectedMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Me.lvModules.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        CheckModuleItem(Me.lvModules.SelectedItems(0))
    End Sub

    Private Sub CheckButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        For Each item As ListViewItem In lvModules.Items
            CheckModuleItem(item)
        Next
    End Sub

    Private Sub ModulesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Does the same reload and button setup as RefreshPage each time the user switches tabs.
    ''' </summary>
    Private Sub TabControl_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs)
        Const l_len As Short = 1

        Try
            Select Case tabMain.SelectedTabPage.Name
                Case Decode("page1", l_len)
                    Me.lvInfo.Items.Clear()
                    LoadProcessInfo()
                    AutoSizeColumns(Me.lvInfo)
                    Me.btnOpenFolder.Enabled = False
                    Me.btnCheck.Enabled = False
                    Me.btnUnload.Enabled = False
                    Me.lblModuleCount.Visible = False

                Case Decode("page3", l_len)
                    Me.lvModules.Items.Clear()
                    LoadModules()
                    UpdateModuleButtons(Nothing, Nothing)
                    Me.lblModuleCount.Text = Decode(": ", l_len) & Me.lvModules.Items.Count & Decode("", l_len)
                    Me.lblModuleCount.Visible = True
                    Me.btnCheck.Enabled = True

                Case Decode("page4", l_len)
                    Me.lvThreads.Items.Clear()
                    LoadThreads()
                    AutoSizeColumns(Me.lvThreads)
                    Me.btnOpenFolder.Enabled = False
                    Me.btnCheck.Enabled = False
                    Me.btnUnload.Enabled = False
                    Me.lblModuleCount.Visible = False

                Case Decode("page2", l_len)
                    Me.lvVersion.Items.Clear()
                    LoadVersionInfo()
                    AutoSizeColumns(Me.lvVersion)
                    Me.btnOpenFolder.Enabled = False
                    Me.btnCheck.Enabled = False
                    Me.btnUnload.Enabled = False
                    Me.lblModuleCount.Visible = False
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Removes all selected rows, then selects the row that moved into the first removed position,
    ''' or the first row if that position is past the end.
    ''' </summary>
    Public Shared Sub RemoveSelectedItems(ByVal listView_0 As ListView)
        If listView_0.SelectedItems.Count <= 0 Then
            Return
        End If

        ' The first selected item's position is saved before removal; for example removing the
        ' last of five rows saves 4, leaving four rows, so 4 equals the count and row 0 is
        ' selected instead.
        Dim index As Short = CShort(listView_0.SelectedItems(0).Index)
        For Each item As ListViewItem In listView_0.SelectedItems
            item.Remove()
        Next

        If listView_0.Items.Count > 0 Then
            If index = listView_0.Items.Count Then
                listView_0.Items(0).EnsureVisible()
                listView_0.Items(0).Selected = True
            Else
                listView_0.Items(index).EnsureVisible()
                listView_0.Items(index).Selected = True
            End If
        End If
        ' Focus is returned to the list so the new selection is visible and keyboard use can go
        ' on.
        listView_0.Focus()
    End Sub

End Class
