' Manages the main window's tray icon, chooses which view is shown in the right-hand panel, and
' handles exiting. Minimizing hides the form and shows the tray icon. Every restore path (the tray
' menu, a double-click or RestoreWindow) goes through showNorlariaToolStripMenuItem1_Click, so
' only one of window and icon is visible at a time. Side-menu events and SelectViewByType all end
' in SelectAction, which keeps selectedAction as the record of the docked view. Exit paths check
' AppState.HasPendingWork and route pending work through closeButton_Click's confirmation.
Imports B
Imports __n5feceb66ffc86f38d952786c

Namespace Banner
    Partial Public Class MainForm

        Private trayIcon As NotifyIcon
        ''' <summary>
        ''' Compared by reference throughout to tell whether a container is already docked, so the
        ''' same view is not rebuilt.
        ''' </summary>
        Private selectedAction As ViewContainer

        Private Sub RestoreWindow(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.showNorlariaToolStripMenuItem1_Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Only configures trayIcon, so the field must already hold an instance before this runs.
        ''' </summary>
        Private Sub InitializeNotifyIcon()
            ' specify properties
            Me.trayIcon.Icon = Me.Icon
            Me.trayIcon.Text = AppResources.AppTitle
            ' add event handlers
            AddHandler Me.trayIcon.DoubleClick, AddressOf Me.trayIcon_DoubleClick
            ' add context menu strip
            Dim menu As New ContextMenuStrip
            Dim showAppMenuItem As New ToolStripMenuItem(My.Resources.ShowAppMenuItemText, Nothing, AddressOf Me.showNorlariaToolStripMenuItem1_Click)
            ' The bold font is built from the item's current font. If that fails, the error is
            ' reported and the menu is still built without bold.
            Try
                showAppMenuItem.Font = New System.Drawing.Font(showAppMenuItem.Font, FontStyle.Bold)
            Catch ex As Exception
                ErrorReporter.ShowUnexpected(ex)
            End Try
            Dim exitAppMenuItem As New ToolStripMenuItem(My.Resources.ExitAppMenuItemText, Nothing, AddressOf Me.exitNorlariaToolStripMenuItem_Click)
            menu.Items.AddRange(New ToolStripItem() {showAppMenuItem, exitAppMenuItem})
            Me.trayIcon.ContextMenuStrip = menu
        End Sub

        ''' <summary>
        ''' The tray icon is shown before Hide so the application stays reachable. panelMenu gets
        ''' Reset before hiding and OnHidden after.
        ''' </summary>
        Private Sub MinimizeToTray(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.trayIcon.Visible = True
            Me.panelMenu.Reset()
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
            Me.panelMenu.OnHidden()
        End Sub

        Private Sub showNorlariaToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.trayIcon.Visible = Not True
            Me.Show()
            Me.WindowState = FormWindowState.Normal
            Me.Activate()
            Me.panelMenu.OnShown()
        End Sub

        Private Sub exitNorlariaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The form is shown first because closeButton_Click may open a confirmation dialog.
            ' Return skips the unconditional Close below, so pending work never exits without that
            ' dialog.
            If AppState.HasPendingWork() Then
                Me.Show()
                Me.closeButton_Click(sender, e)
                Return
            End If
            Me.Close()
        End Sub

        Private Sub trayIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.showNorlariaToolStripMenuItem1_Click(sender, e)
        End Sub

        Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.Activate()
            Telemetry.Initialize()
            Diagnostics2.Check()
            Me.lbOptions.UpdateInfo()
        End Sub

#Region " controlPanel "

        Private Sub controlPanel_AfterSelect(ByVal sender As Object, ByVal e As ItemSelectedEventArgs)
            Dim genericNode As ViewNode = CType(e.Item, ViewNode)
            ' Switches only when the node has at least one container and its first container is
            ' not already shown. It then selects GetEnabledAction, which need not be that first
            ' container.
            If genericNode.GetContainers() IsNot Nothing AndAlso genericNode.GetContainers().Length > 0 AndAlso Not Me.selectedAction Is genericNode.GetContainers()(0) Then
                Me.SelectAction(genericNode.GetEnabledAction())
            End If
        End Sub

#End Region

#Region " SetAction / ClearAction "

        Private Sub SelectAction(ByVal action As ViewContainer)
            ' Reselecting the current view returns early, skipping Clear and a second LoadControl.
            If Me.selectedAction Is action Then
                Return
            End If
            ' The old view is removed and the new one docked to fill the panel. LoadControl runs
            ' last, after the view is parented and recorded in selectedAction.
            Me.panelRightContainer.Controls.Clear()
            action.Size = Me.panelRightContainer.Size
            action.Location = New Point(0, 0)
            action.Dock = DockStyle.Fill
            Me.panelRightContainer.Controls.Add(action)
            Me.selectedAction = action
            action.LoadControl()
        End Sub

        ''' <summary>
        ''' Looks only at nodes(0) and returns its first container that does not require a license,
        ''' or Nothing if all do. Calling it with no nodes raises an index error.
        ''' </summary>
        Private Shared Function GetActiveAction(ByVal ParamArray nodes As ViewNode()) As ViewContainer
            For Each act As ViewContainer In nodes(0).GetContainers()
                If Not act.RequiresLicense Then
                    Return act
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Applies the current license state to every side-menu node. Unless the first node's first
        ''' container is already shown, it then resets that node and the menu selection. This
        ''' assumes the menu has at least one node with a container.
        ''' </summary>
        Private Sub ClearActions()
            Dim node As ViewNode
            For Each element As ViewElement In Me.sideMenuContainer.GetItems()
                node = CType(element, ViewNode)
                node.SetUnlocked(LicenseChecker.IsLicensed())
            Next
            If Not Me.selectedAction Is CType(Me.sideMenuContainer.GetItems()(0), ViewNode).GetContainers()(0) Then
                CType(Me.sideMenuContainer.GetItems()(0), ViewNode).Reset()
                Me.sideMenuContainer.ResetSelection()
            End If
        End Sub

        Private Sub controlPanel_AfterCheck(ByVal sender As Object, ByVal e As ItemChangedEventArgs)
            If Not e.Item Is Me.selectedAction Then
                Me.SelectAction(e.Item)
            End If
        End Sub

#End Region

        ''' <summary>
        ''' With pending work, the form closes only if the dialog returns OK and otherwise stays
        ''' open. Without pending work, it closes, first showing an info dialog when not activated.
        ''' </summary>
        Protected Overrides Sub closeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            If AppState.HasPendingWork() Then
                If New ExitConfirmDialog().ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Me.Close()
                    Return
                End If
            Else
                If Not LicenseChecker.IsActivated() Then
                    Call New InfoDialog().ShowInfo()
                End If
                Me.Close()
            End If
        End Sub

        ''' <summary>
        ''' Matches the exact runtime type, so subclasses are not found. The search continues after
        ''' a match, so each matching item is selected and, if executable, executed. The first
        ''' locked match reports an error and ends the whole search.
        ''' </summary>
        Public Sub SelectViewByType(ByVal viewType As System.Type)
            Dim node As ViewNode
            Dim executable As ExecutableItem
            For Each element As ViewElement In Me.sideMenuContainer.GetItems()
                node = CType(element, ViewNode)
                For Each container As ViewContainer In node.GetContainers()
                    For Each item As ViewElement In container.GetItems()
                        If item.GetType() Is viewType Then
                            If container.RequiresLicense AndAlso Not LicenseChecker.IsLicensed() Then
                                ErrorReporter.ReportError(My.Resources.LockedViewText, My.Resources.LockedViewCaption)
                                Return
                            End If
                            node.SelectContainer(container)
                            executable = TryCast(item, ExecutableItem)
                            If executable IsNot Nothing Then
                                executable.Execute()
                            End If
                        End If
                    Next
                Next
            Next
        End Sub

        Private Sub ViewMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Sender must be a System.Type; any other object makes CType throw.
            Me.SelectViewByType(CType(sender, System.Type))
        End Sub

        Private Shared Sub OpenAppFolder(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                Dim folder As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
                ' The resource format string receives the executable's folder as its argument.
                ' Failures from formatting or Process.Start are reported rather than thrown.
                Dim command As String = String.Format(My.Resources.AppFolderCommandFormat, folder)
                Process.Start(command)
            Catch ex As Exception
                ErrorReporter.ReportError(ex)
            End Try
        End Sub

    End Class
End Namespace
