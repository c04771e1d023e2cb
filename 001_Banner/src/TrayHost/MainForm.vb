' Keeps the main window switchable between the desktop and a system-tray icon, and swaps the view
' shown in the main panel as tree selections change. The tray icon is shown only while the form is
' hidden, and the Restore menu item, a double-click on the icon and its Restore handler all lead
' back to the same restore path. The selectedNode field records the node currently in the panel,
' and the selection, refresh and page lookups compare against it. Closing is routed through a
' confirmation step when the process runs elevated.
Imports System.IO

Namespace TrayHost
Partial Public Class MainForm
    Inherits BaseForm

    Private selectedNode As ViewNode
    Private trayIcon As NotifyIcon

    Private Sub restoreItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        MenuRestore_Click(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The tray icon reuses the form's icon and the product name, and a double-click on it restores
    ''' the window. If the bold font for the restore item cannot be created, the error is logged and
    ''' the menu is still built.
    ''' </summary>
    Private Sub BuildPopupMenu()
        trayIcon.Icon = Me.Icon
        trayIcon.Text = AppInfo.ProductName
        AddHandler trayIcon.DoubleClick, AddressOf NotifyIcon_DoubleClick
        Dim groupsContextMenu As New ContextMenuStrip()
        Dim restoreItem As New ToolStripMenuItem("", Nothing, AddressOf MenuRestore_Click)
        Try
            restoreItem.Font = New Font(restoreItem.Font, FontStyle.Bold)
        Catch ex As Exception
            ErrorReporter.Log(ex)
        End Try
        Dim exitItem As New ToolStripMenuItem("", Nothing, AddressOf ExitMenu_Click)
        Dim menuItems As ToolStripItemCollection = groupsContextMenu.Items
        menuItems.AddRange(New ToolStripItem() {restoreItem, exitItem})
        trayIcon.ContextMenuStrip = groupsContextMenu
    End Sub

    ''' <summary>
    ''' The tray icon is made visible before the form hides, so the app stays reachable. The status
    ''' view is told before and after the hide.
    ''' </summary>
    Private Sub MinimizeToTray_Click(ByVal sender As Object, ByVal e As EventArgs)
        trayIcon.Visible = True
        statusView.PrepareHide()
        WindowState = FormWindowState.Minimized
        Hide()
        statusView.OnHidden()
    End Sub

    Private Sub MenuRestore_Click(ByVal sender As Object, ByVal e As EventArgs)
        trayIcon.Visible = False
        Show()
        WindowState = FormWindowState.Normal
        Activate()
        statusView.OnRestored()
    End Sub

    Private Sub ExitMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' When elevated, the form is shown again so the confirmation dialog in closeButton_Click
        ' has a visible owner window.
        If ElevationChecker.IsElevated() Then
            Show()
            Me.closeButton_Click(sender, e)
            Return
        End If
        Close()
    End Sub

    Private Sub NotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        MenuRestore_Click(sender, e)
    End Sub

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As EventArgs)
        Activate()
        AppInitializer.Complete()
        ShutdownHandler.Initialize()
        contentHost.RefreshContent()
    End Sub

    Private Sub treeView_SelectionChanged(ByVal sender As Object, ByVal e As SelectionEventArgs)
        Dim container As NodeContainer = CType(e.Item, NodeContainer)
        ' A view is shown only when the container has nodes and its first node is not already the
        ' one displayed.
        If container.GetNodes() IsNot Nothing AndAlso container.GetNodes().Length > 0 AndAlso selectedNode IsNot container.GetNodes()(0) Then
            ShowNode(container.GetSelectedNode())
        End If
    End Sub

    Private Sub ShowNode(ByVal node As ViewNode)
        ' Returning early keeps the panel from being cleared and the same node from being
        ' initialized twice.
        If selectedNode Is node Then
            Return
        End If
        mainPanel.Controls.Clear()
        node.Size = mainPanel.Size
        node.Location = New Point(0, 0)
        node.Dock = DockStyle.Fill
        mainPanel.Controls.Add(node)
        ' The node is recorded before Initialize runs, so handlers fired during initialization
        ' already see it as the current node.
        selectedNode = node
        node.Initialize()
    End Sub

    ''' <summary>
    ''' Only the first container passed is searched. The result is its first node that is not
    ''' restricted, or Nothing if every node is restricted.
    ''' </summary>
    Private Shared Function FindFirstVisibleNode(ByVal ParamArray containers As NodeContainer()) As ViewNode
        For Each node As ViewNode In containers(0).GetNodes()
            If Not node.IsRestricted Then
                Return node
            End If
        Next
        Return Nothing
    End Function

    Private Sub refreshStatus_Click(ByVal sender As Object, ByVal e As EventArgs)
        RefreshNodes()
    End Sub

    Private Sub RefreshNodes()
        Dim container As NodeContainer
        For Each item As IStyleable In treeView.GetItems()
            container = CType(item, NodeContainer)
            ' Every container is enabled or disabled by the same authorization result.
            container.SetEnabled(Session.IsAuthorized())
        Next
        ' The first container is collapsed only when the displayed node is not that container's
        ' first node.
        If selectedNode IsNot CType(treeView.GetItems()(0), NodeContainer).GetNodes()(0) Then
            CType(treeView.GetItems()(0), NodeContainer).Collapse()
            treeView.RefreshLayout()
        End If
    End Sub

    Private Sub treeView_NodeFocused(ByVal sender As Object, ByVal e As FocusEventArgs)
        If e.Node IsNot selectedNode Then
            ShowNode(e.Node)
        End If
    End Sub

    Protected Overrides Sub closeButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        If ElevationChecker.IsElevated() Then
            ' When elevated, the form closes only if the user confirms. Otherwise it stays open.
            If New ExitConfirmDialog().ShowDialog() = DialogResult.OK Then
                Me.Close()
                Return
            End If
        Else
            ' When not elevated, the form always closes, after a prompt if the session is not
            ' active.
            If Not Session.IsActive() Then
                Call New PromptDialog().ShowPrompt()
            End If
            Me.Close()
        End If
    End Sub

    Public Sub ShowPageOfType(ByVal pageType As Type)
        Dim container As NodeContainer
        Dim layoutItem As LayoutItem
        For Each item As IStyleable In treeView.GetItems()
            container = CType(item, NodeContainer)
            For Each node As ViewNode In container.GetNodes()
                For Each child As IStyleable In node.GetItems()
                    If child.GetType() Is pageType Then
                        ' A restricted node blocks an unauthorized user: a message is shown and
                        ' the whole search stops.
                        If node.IsRestricted AndAlso Not Session.IsAuthorized() Then
                            ErrorReporter.ShowMessage("", "")
                            Return
                        End If
                        ' After a match, the loops keep scanning the remaining nodes and
                        ' containers.
                        container.SelectNode(node)
                        layoutItem = TryCast(child, LayoutItem)
                        If layoutItem IsNot Nothing Then
                            layoutItem.NotifyShown()
                        End If
                    End If
                Next
            Next
        Next
    End Sub

    Private Sub PageLink_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender must be a Type, or the cast throws.
        Me.ShowPageOfType(CType(sender, Type))
    End Sub

    Private Shared Sub tweaksLink_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The target path is built from the executable's folder. Any failure to start the
            ' process is reported rather than thrown.
            Dim localPath As String = Path.GetDirectoryName(Application.ExecutablePath)
            Dim fullPath As String = String.Format("", localPath)
            Process.Start(fullPath)
        Catch ex As Exception
            ErrorReporter.Report(ex)
        End Try
    End Sub

End Class
End Namespace
