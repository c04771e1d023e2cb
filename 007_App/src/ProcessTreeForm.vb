' Shows running processes in a DevExpress tree list that SystemInfoHelper.PopulateWmiTree fills,
' and runs actions on the focused node from toolbar items and a context menu. Each action reads a
' process id from a node column and acts through System.Diagnostics.Process, SystemInfoHelper or a
' ProcessMonitorForm dialog. A kill-list is built in the shared SystemInfoHelper.ResultList, then
' killed in one pass that confirms against a WMI process snapshot and drops only the nodes whose
' processes are gone. A separate recursive pass writes a classification into one column of every
' node, running an external tool when needed.
Imports System.IO
Imports System.Management
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class ProcessTreeForm
    Inherits ExpandablePanel

    ''' <summary>
    ''' Context menu attached to the tree in the constructor; its item order fixes which handler
    ''' each position runs.
    ''' </summary>
    Private mnuInfo As ContextMenuStrip
    Private currentNodeItem As String
    Private busy As Boolean

    ''' <summary>
    ''' Builds the context menu and applies skin names; the menu is assigned to
    ''' Tree.ContextMenuStrip, so it opens on a right-click anywhere in the tree.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MyBase.SetIcon(ResourceLoader.b(""))
        mnuInfo = New ContextMenuStrip()
        mnuInfo.ImageScalingSize = New Size(16, 16)
        ' Items are, in order: reload, cmdKillProcess, the double-click dialog, single-process
        ' end, and the classification pass.
        mnuInfo.Items.Add("", ResourceLoader.a(""), AddressOf mnuRefresh_Click)
        mnuInfo.Items.Add("", ResourceLoader.a(""), AddressOf mnuKillProcess_Click)
        mnuInfo.Items.Add("", ResourceLoader.a(""), AddressOf Tree_DoubleClick)
        mnuInfo.Items.Add("", ResourceLoader.a(""), AddressOf mnuEndProcess_Click)
        mnuInfo.Items.Add("", ResourceLoader.a(""), AddressOf mnuOpenDefinition_Click)
        Tree.ContextMenuStrip = mnuInfo
        barAndDockingController.LookAndFeel.SkinName = ""
        Tree.LookAndFeel.SkinName = ""
    End Sub

    Public Sub ResetColumns()
        Try
            ' A VisibleIndex of -1 hides a DevExpress column, so these three columns drop out of
            ' view before the tree is rebuilt.
            Tree.Columns("").VisibleIndex = -1
            Tree.Columns("").VisibleIndex = -1
            Tree.Columns("").VisibleIndex = -1
            ReloadTree()
            ' Hide followed by Show re-displays the panel after the reload.
            Me.Hide()
            Me.Show()
        Catch ex As Exception
            ' Any failure while hiding columns or reloading goes to ErrorLogger.b and the panel
            ' keeps its current state.
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public WriteOnly Property IsBusy() As Boolean
        Set(ByVal value As Boolean)
            busy = value
        End Set
    End Property

    Private Sub mnuOpenDefinition_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdOpenDefinition_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    Private Sub mnuKillProcess_Click(ByVal sender As Object, ByVal e As EventArgs)
        cmdKillProcess_ItemClick(sender, TryCast(e, ItemClickEventArgs))
    End Sub

    ''' <summary>
    ''' Ends only the focused process; the False argument skips its child nodes.
    ''' </summary>
    Private Sub mnuEndProcess_Click(ByVal sender As Object, ByVal e As EventArgs)
        KillFocusedProcess(False)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)
        ReloadTree()
    End Sub

    ''' <summary>
    ''' The dialog gets this panel as its argument and opens modally only when a node has focus; it
    ''' is built even when none does.
    ''' </summary>
    Private Sub Tree_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim monitorForm As ProcessMonitorForm = New ProcessMonitorForm(Me)
        If Tree.FocusedNode IsNot Nothing Then
            monitorForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Clears all nodes, trims both image lists back to two entries, then repopulates from WMI; the
    ''' Finally restores the arrow cursor even if population throws.
    ''' </summary>
    Public Sub ReloadTree()
        Me.Cursor = Cursors.WaitCursor
        Tree.ClearNodes()
        Try
            Try
                ' Removing index Count-2 until two remain keeps the first and last images: with
                ' five images it removes 3, then 2, then 1, leaving the old 0 and 4.
                Do While TreeImageList.Images.Count > 2
                    Try
                        If TreeImageList.Images.Count <> 0 Then
                            TreeImageList.Images.RemoveAt(TreeImageList.Images.Count - 2)
                        End If
                        ' StateImages is trimmed in step with TreeImageList; if it holds one
                        ' image, RemoveAt(-1) throws and the empty Catch ignores it.
                        If StateImages.Images.Count <> 0 Then
                            StateImages.Images.RemoveAt(StateImages.Images.Count - 2)
                        End If
                    Catch
                    End Try
                Loop
                ' Fills Tree and adds any new icons to TreeImageList after the trim, so the images
                ' kept by the loop stay at their low indexes.
                SystemInfoHelper.PopulateWmiTree(Tree, TreeImageList)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                ErrorLogger.b(ex)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try
        Tree.Refresh()
    End Sub

    ''' <summary>
    ''' Saves one column of the newly focused node and shows its resolved form in the status text; a
    ''' Nothing node leaves both unchanged.
    ''' </summary>
    Private Sub Tree_FocusedNodeChanged(ByVal sender As Object, ByVal e As FocusedNodeChangedEventArgs)
        If e.Node Is Nothing Then
            Return
        End If
        currentNodeItem = CStr(e.Node.GetValue(""))
        lstStatus.Text = "" & AliasTable.Resolve(currentNodeItem)
    End Sub

    ''' <summary>
    ''' Colours each non-focused node's cell by one column value, so the focused node keeps the
    ''' default selection colours; the first matching branch wins.
    ''' </summary>
    Private Sub Tree_NodeCellStyle(ByVal sender As Object, ByVal e As GetCustomNodeCellStyleEventArgs)
        Try
            If e.Node IsNot Tree.FocusedNode Then
                If e.Node("").ToString() IsNot Nothing Then
                    If e.Node("").ToString() = "" Then
                        e.Appearance.ForeColor = Color.Blue
                    ElseIf e.Node("").ToString() = "" Then
                        e.Appearance.ForeColor = Color.Navy
                    ElseIf e.Node("").ToString() = "" Then
                        e.Appearance.ForeColor = Color.Maroon
                    ElseIf e.Node("").ToString() = "" Then
                        e.Appearance.ForeColor = Color.Red
                    ElseIf e.Node("").ToString() <> "" AndAlso e.Node("").ToString() <> "" Then
                        e.Appearance.BackColor = Color.White
                        e.Appearance.ForeColor = Color.Navy
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Private Sub Tree_NodeChanged(ByVal sender As Object, ByVal e As NodeChangedEventArgs)
    End Sub

    ''' <summary>
    ''' Ends the focused node's process after a Yes/No prompt; with killTree True it also ends every
    ''' process listed under that node, depth first.
    ''' </summary>
    Private Sub KillFocusedProcess(ByVal killTree As Boolean)
        Dim processName As String
        Dim target As Process
        If Tree.FocusedNode Is Nothing Then Return
        processName = CStr(Tree.FocusedNode.GetValue(""))
        Try
            ' GetProcessById throws ArgumentException when no process has that id, which is
            ' handled as an already-ended process.
            target = Process.GetProcessById(CInt(CStr(Tree.FocusedNode.GetValue(""))))
        Catch ex As ArgumentException
            ' The process has already exited: the same box as a kill that fails.
            MessageBox.Show("" & processName & "", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return
        End Try
        ' BeginUpdate comes after both early returns, so every path that reaches it also reaches
        ' EndUpdate.
        Tree.BeginUpdate()
        If Not killTree Then
            If MessageBox.Show("" & processName & "", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    target.Kill()
                    ' Kill does not wait for exit, so the node is removed only if the process has
                    ' ended after a two-second pause; otherwise a message is shown.
                    Thread.Sleep(2000)
                    If target.HasExited Then
                        Tree.Nodes.Remove(Tree.FocusedNode)
                    Else
                        MessageBox.Show("" & processName & "", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End If
                Catch
                    MessageBox.Show("" & processName & "", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try
            End If
        Else
            If MessageBox.Show("" & processName & "", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Try
                    target.Kill()
                    ' Child processes are ended after the parent, and the parent node is removed
                    ' without checking HasExited.
                    KillChildProcesses(Tree.FocusedNode)
                    Application.DoEvents()
                    Tree.Nodes.Remove(Tree.FocusedNode)
                Catch
                    MessageBox.Show("" & processName & "", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End Try
            End If
        End If
        Tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Asks once for the whole kill-list; an exception escaping the kill pass is shown as text
    ''' instead of propagating.
    ''' </summary>
    Private Sub ConfirmKillListed()
        If MessageBox.Show("", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                KillListedProcesses()
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ends every process whose node is in ResultList, waits, then removes each listed node whose
    ''' column value matches no name in a fresh WMI instance list. Nodes that still match stay in
    ''' the tree, and the list is emptied at the end.
    ''' </summary>
    Private Sub KillListedProcesses()
        Dim found As Boolean
        Dim runningNames As ArrayList
        Dim processClass As ManagementClass
        runningNames = New ArrayList()
        For Each listedNode As TreeListNode In SystemInfoHelper.ResultList
            Try
                ' A failed kill shows its exception and the loop goes on with the next listed
                ' node.
                Process.GetProcessById(CInt(listedNode.GetValue(""))).Kill()
                Application.DoEvents()
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "")
            End Try
        Next
        ' Three seconds gives ended processes time to leave the WMI snapshot taken next.
        Thread.Sleep(3000)
        processClass = New ManagementClass("")
        For Each instance As ManagementObject In processClass.GetInstances()
            runningNames.Add(instance("").ToString())
        Next
        ' found is reset before and after each listed node, so one match never carries over to the
        ' next node.
        found = False
        For Each listedNode As TreeListNode In SystemInfoHelper.ResultList
            Try
                For Each runningName As String In runningNames
                    Try
                        If runningName = listedNode.GetValue("") Then
                            found = True
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString(), "")
                    End Try
                Next
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "")
            End Try
            If Not found Then
                Tree.BeginUpdate()
                Try
                    Tree.Nodes.Remove(listedNode)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString(), "")
                End Try
                Tree.EndUpdate()
            End If
            found = False
        Next
        runningNames.Clear()
        ' Emptying ResultList means the next kill-list pass starts from nodes added after this
        ' one.
        SystemInfoHelper.ResultList.Clear()
    End Sub

    ''' <summary>
    ''' Ends each child node's process and then recurses into that child, so the subtree is handled
    ''' depth first. If a child's Kill throws, the recursion into that child is skipped and its
    ''' descendants stay running.
    ''' </summary>
    Private Shared Sub KillChildProcesses(ByVal node As TreeListNode)
        Dim lastIndex As Short
        Dim index As Short
        ' With no children lastIndex is -1 and the loop body never runs; more than 32768 children
        ' would overflow the Short conversion.
        lastIndex = CShort(node.Nodes.Count - 1)
        For index = 0 To lastIndex
            Try
                Process.GetProcessById(CInt(node.Nodes(index).GetValue(""))).Kill()
                KillChildProcesses(node.Nodes(index))
            Catch ex As Exception
                MessageBox.Show(ex.ToString(), "")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Marks the node, scrolls it into view, then sets its classification column from
    ''' IsKnownProcess or RunTaskList, and recurses into its children.
    ''' </summary>
    Private Sub CheckNode(ByVal node As TreeListNode)
        Dim result As String
        Dim lastIndex As Short
        Dim index As Short
        Try
            node.SetValue("", "")
            ' DoEvents lets the tree repaint the marker and the scroll before the possibly slow
            ' classification below.
            Application.DoEvents()
            Tree.MakeNodeVisible(node)
            Application.DoEvents()
            ' Known processes skip the external tool; RunTaskList runs only when the tested column
            ' is not empty.
            If IsKnownProcess(CStr(node.GetValue("")), CStr(node.GetValue(""))) Then
                node.SetValue("", "")
            ElseIf node.GetValue("") <> "" Then
                result = RunTaskList(CStr(node.GetValue("")), CStr(node.GetValue("")))
                If result.ToLower().Contains("") Then
                    node.SetValue("", "")
                ElseIf node.GetValue("").ToString().ToLower().Contains("") Then
                    node.SetValue("", "")
                ElseIf result <> "" Then
                    node.SetValue("", result)
                Else
                    node.SetValue("", "")
                End If
            Else
                node.SetValue("", "")
            End If
        Catch
            node.SetValue("", "")
        End Try
        ' Children are checked even when the parent's classification failed; errors during the
        ' walk are ignored.
        Try
            If node.Nodes.Count > 0 Then
                lastIndex = CShort(node.Nodes.Count - 1)
                For index = 0 To lastIndex
                    CheckNode(node.Nodes(index))
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs an external tool for the process name and returns userName as soon as an output line
    ''' contains the marker text; it returns an empty string when no line matches or any step
    ''' throws. An empty userName is returned at once without starting the tool.
    ''' </summary>
    Public Shared Function RunTaskList(ByVal processName As String, ByVal userName As String) As String
        Dim taskProcess As Process
        Dim reader As StreamReader
        Dim result As String
        Dim line As String
        Try
            If userName <> "" Then
                taskProcess = New Process()
                taskProcess.StartInfo.UseShellExecute = False
                taskProcess.StartInfo.RedirectStandardOutput = True
                taskProcess.StartInfo.CreateNoWindow = True
                taskProcess.StartInfo.FileName = ""
                ' Double quotes are removed from the name so it cannot close the quoted argument
                ' early; a Nothing name is treated as empty.
                taskProcess.StartInfo.Arguments = "" & If(processName, "").Replace("""", "") & ""
                taskProcess.Start()
                reader = taskProcess.StandardOutput
                Do While Not reader.EndOfStream
                    line = reader.ReadLine()
                    If line.ToLower().Contains("") Then
                        result = userName
                        ' This early return leaves the reader and the started process open; only
                        ' the no-match path closes them.
                        Return result
                    End If
                Loop
                reader.Close()
                taskProcess.Close()
            Else
                result = userName
                Return result
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
        result = ""
        Return result
    End Function

    ''' <summary>
    ''' Disables the tree while every root node and its subtree is classified; the Finally turns it
    ''' back on even if a check throws.
    ''' </summary>
    Private Sub CheckAllNodes()
        Dim lastIndex As Short
        Dim index As Short
        Try
            Tree.Enabled = False
            lastIndex = CShort(Tree.Nodes.Count - 1)
            For index = 0 To lastIndex
                CheckNode(Tree.Nodes(index))
            Next
        Finally
            Tree.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the lower-cased process name is in a fixed set, or when the lower-cased
    ''' user name equals one of two values; otherwise False.
    ''' </summary>
    Private Shared Function IsKnownProcess(ByVal processName As String, ByVal userName As String) As Boolean
        If userName IsNot Nothing OrElse processName IsNot Nothing Then
            Select Case processName.ToLower()
                Case "", "", "", "", "", "", "", "", ""
                    Return True
            End Select
        End If
        ' An empty or Nothing user name never matches the user-name test.
        If userName IsNot Nothing AndAlso userName <> "" Then
            Return userName.ToLower() = "" OrElse userName.ToLower() = ""
        End If
        Return False
    End Function

    Private Sub cmdRefreshAll_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        ReloadTree()
    End Sub

    ''' <summary>
    ''' Starts an external program with an argument built from a column of the focused node; a
    ''' failure, including no focused node, is shown as a message box.
    ''' </summary>
    Private Sub cmdKillProcess_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            Process.Start("", CStr("" & Tree.FocusedNode.GetValue("")))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub cmdOpenFilesFolder_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim monitorForm As ProcessMonitorForm = New ProcessMonitorForm(Me)
        If Tree.FocusedNode IsNot Nothing Then
            monitorForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' This handler and the five after it share one pattern: write a value to a column of the
    ''' focused node, then pass that node's process id and a fixed value to SetProcessPriority.
    ''' </summary>
    Private Sub cmdShowFiles_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim processId As Integer
        If Tree.FocusedNode Is Nothing Then Return
        Tree.FocusedNode.SetValue("", "")
        ' DirectCast requires the column to hold a String; any other type throws
        ' InvalidCastException.
        processId = CInt(DirectCast(Tree.FocusedNode.GetValue(""), String))
        SystemInfoHelper.SetProcessPriority(processId, "")
    End Sub

    Private Sub cmdShowThreads_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim processId As Integer
        If Tree.FocusedNode Is Nothing Then Return
        Tree.FocusedNode.SetValue("", "")
        processId = CInt(DirectCast(Tree.FocusedNode.GetValue(""), String))
        SystemInfoHelper.SetProcessPriority(processId, "")
    End Sub

    Private Sub cmdShowCPU_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim processId As Integer
        If Tree.FocusedNode Is Nothing Then Return
        Tree.FocusedNode.SetValue("", "")
        processId = CInt(DirectCast(Tree.FocusedNode.GetValue(""), String))
        SystemInfoHelper.SetProcessPriority(processId, "")
    End Sub

    Private Sub cmdShowNetWork_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim processId As Integer
        If Tree.FocusedNode Is Nothing Then Return
        Tree.FocusedNode.SetValue("", "")
        processId = CInt(DirectCast(Tree.FocusedNode.GetValue(""), String))
        SystemInfoHelper.SetProcessPriority(processId, "")
    End Sub

    Private Sub cmdShowMemory_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim processId As Integer
        If Tree.FocusedNode Is Nothing Then Return
        Tree.FocusedNode.SetValue("", "")
        processId = CInt(DirectCast(Tree.FocusedNode.GetValue(""), String))
        SystemInfoHelper.SetProcessPriority(processId, "")
    End Sub

    Private Sub cmdSetPriority_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Dim processId As Integer
        If Tree.FocusedNode Is Nothing Then Return
        Tree.FocusedNode.SetValue("", "")
        processId = CInt(DirectCast(Tree.FocusedNode.GetValue(""), String))
        SystemInfoHelper.SetProcessPriority(processId, "")
    End Sub

    ''' <summary>
    ''' Same single-process path as the context menu's end item.
    ''' </summary>
    Private Sub cmdAddProcess_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        KillFocusedProcess(False)
    End Sub

    ''' <summary>
    ''' Ends the focused process together with every process listed under it in the tree.
    ''' </summary>
    Private Sub cmdDeleteProcess_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        KillFocusedProcess(True)
    End Sub

    Private Sub cmdAbout_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        App.Settings.AboutForm.ShowAboutDialog()
    End Sub

    ''' <summary>
    ''' Adds the focused node to the shared kill-list; any failure is ignored, so the list is left
    ''' unchanged.
    ''' </summary>
    Private Sub cmdAddToList_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Try
            SystemInfoHelper.ResultList.Add(Tree.FocusedNode)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The wait cursor covers both the confirmation prompt and the kill pass.
    ''' </summary>
    Private Sub cmdKillListed_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me.Cursor = Cursors.WaitCursor
        ConfirmKillListed()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the recursive classification over the whole tree under a wait cursor.
    ''' </summary>
    Private Sub cmdOpenDefinition_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
        Me.Cursor = Cursors.WaitCursor
        CheckAllNodes()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each repaint of the panel forces the tree to redraw as well.
    ''' </summary>
    Private Sub ProcessTreeForm_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Tree.Refresh()
    End Sub
End Class
