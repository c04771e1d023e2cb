' Lists the machine's Windows services in a details ListView and lets the user start or stop the
' selected one, rebuilding the list after each action. Form fields carry state between handlers:
' _serviceCount holds the sort column and _selectedIndex the row to reselect. Each action first
' records the selected row's index, then calls LoadServices, which fills the rows, reapplies the
' sort on _serviceCount and reselects by that index. Button enabling is left to
' RefreshButtonStates, called after selection changes.
Imports Microsoft.Win32
Imports System.ServiceProcess

Partial Public Class ServiceManagerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' מנקה את המשאבים בהם משתמש המרכיב.
    ''' </summary>
    ''' <param name="disposing">כאשר ווהיכן מנוקים משאבים מנוהלים; אחרת ערך שקרי.</param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "קוד שנוצר באמצעות מעצב הטפסים של Windows"

    ''' <summary>
    ''' שיטה זו בשימוש מעצב הטפסים - אין לשנות את התוכן שלה באמצעות עורך קוד.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.StartButton = New System.Windows.Forms.ToolStripButton()
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitButton = New System.Windows.Forms.ToolStripButton()
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResumeButton = New System.Windows.Forms.ToolStripButton()
        Me.PauseButton = New System.Windows.Forms.ToolStripButton()
        Me.StopButton = New System.Windows.Forms.ToolStripButton()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.IconImages = New System.Windows.Forms.ImageList(Me._components)
        Me.ServiceList = New System.Windows.Forms.ListView()
        Me.StatusColumn = New System.Windows.Forms.ColumnHeader()
        Me.DisplayNameColumn = New System.Windows.Forms.ColumnHeader()
        Me.SizeColumn = New System.Windows.Forms.ColumnHeader()
        Me.NameColumn = New System.Windows.Forms.ColumnHeader()
        Me.ListContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ServiceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputBox = New System.Windows.Forms.RichTextBox()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.DetailsBox = New System.Windows.Forms.RichTextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.MainToolStrip.SuspendLayout()
        Me.ListContextMenu.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartButton, Me.Separator3, Me.ExitButton, Me.RefreshButton, Me.Separator1, Me.ResumeButton, Me.PauseButton, Me.StopButton, Me.Separator2})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.ShowItemToolTips = False
        Me.MainToolStrip.Size = New System.Drawing.Size(820, 35)
        Me.MainToolStrip.TabIndex = 10
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'StartButton
        '
        Me.StartButton.Image = ResourceLoader.GetImage("Start")
        Me.StartButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StartButton.Name = "StartService"
        Me.StartButton.Size = New System.Drawing.Size(78, 32)
        Me.StartButton.Text = "התחל"
        '
        'Separator3
        '
        Me.Separator3.Name = "ToolStripSeparator2"
        Me.Separator3.Size = New System.Drawing.Size(6, 35)
        '
        'ExitButton
        '
        Me.ExitButton.Image = ResourceLoader.GetImage("Refresh")
        Me.ExitButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitButton.Name = "RefreshToolBTN"
        Me.ExitButton.Size = New System.Drawing.Size(63, 32)
        Me.ExitButton.Text = "רענון"
        '
        'RefreshButton
        '
        Me.RefreshButton.Image = ResourceLoader.GetImage("Resume")
        Me.RefreshButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshButton.Name = "ResumeService"
        Me.RefreshButton.Size = New System.Drawing.Size(63, 32)
        Me.RefreshButton.Text = "המשך"
        '
        'Separator1
        '
        Me.Separator1.Name = "ToolStripSeparator4"
        Me.Separator1.Size = New System.Drawing.Size(6, 35)
        '
        'ResumeButton
        '
        Me.ResumeButton.Image = ResourceLoader.GetImage("Stop")
        Me.ResumeButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ResumeButton.Name = "StopService"
        Me.ResumeButton.Size = New System.Drawing.Size(95, 32)
        Me.ResumeButton.Text = "עצור שירות"
        '
        'PauseButton
        '
        Me.PauseButton.Image = ResourceLoader.GetImage("Pause")
        Me.PauseButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PauseButton.Name = "PauseService"
        Me.PauseButton.Size = New System.Drawing.Size(79, 32)
        Me.PauseButton.Text = "השהיה"
        '
        'StopButton
        '
        Me.StopButton.Image = ResourceLoader.GetImage("Restart")
        Me.StopButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StopButton.Name = "RestartService"
        Me.StopButton.Size = New System.Drawing.Size(77, 32)
        Me.StopButton.Text = "הפעל שוב"
        '
        'Separator2
        '
        Me.Separator2.Name = "ToolStripSeparator3"
        Me.Separator2.Size = New System.Drawing.Size(6, 35)
        '
        'IconImages
        '
        Me.IconImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'ServiceList
        '
        Me.ServiceList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ServiceList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ServiceList.BackColor = System.Drawing.SystemColors.Window
        Me.ServiceList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.StatusColumn, Me.DisplayNameColumn, Me.SizeColumn, Me.NameColumn})
        Me.ServiceList.ContextMenuStrip = Me.ListContextMenu
        Me.ServiceList.FullRowSelect = True
        Me.ServiceList.Location = New System.Drawing.Point(9, 37)
        Me.ServiceList.MultiSelect = False
        Me.ServiceList.Name = "ServiceListView"
        Me.ServiceList.Size = New System.Drawing.Size(803, 448)
        Me.ServiceList.SmallImageList = Me.IconImages
        Me.ServiceList.TabIndex = 12
        Me.ServiceList.UseCompatibleStateImageBehavior = False
        Me.ServiceList.View = System.Windows.Forms.View.Details
        '
        'StatusColumn
        '
        Me.StatusColumn.Text = "שם השירות"
        Me.StatusColumn.Width = 153
        '
        'DisplayNameColumn
        '
        Me.DisplayNameColumn.Text = "סטטוס"
        Me.DisplayNameColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DisplayNameColumn.Width = 89
        '
        'SizeColumn
        '
        Me.SizeColumn.Text = "סוג הפעלה"
        Me.SizeColumn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SizeColumn.Width = 100
        '
        'NameColumn
        '
        Me.NameColumn.Text = "שם שירות קצר"
        Me.NameColumn.Width = 260
        '
        'ListContextMenu
        '
        Me.ListContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.Separator4, Me.ServiceMenu, Me.Separator5, Me.ViewMenu, Me.HelpMenu, Me.ToolsMenu})
        Me.ListContextMenu.Name = "ToolsContextMenu"
        Me.ListContextMenu.Size = New System.Drawing.Size(134, 126)
        '
        'FileMenu
        '
        Me.FileMenu.Image = ResourceLoader.GetImage("Start_list")
        Me.FileMenu.Name = "StartServiceCM"
        Me.FileMenu.Size = New System.Drawing.Size(133, 22)
        Me.FileMenu.Text = "התחלת השירות"
        '
        'Separator4
        '
        Me.Separator4.Name = "ToolStripSeparator7"
        Me.Separator4.Size = New System.Drawing.Size(130, 6)
        '
        'ServiceMenu
        '
        Me.ServiceMenu.Image = ResourceLoader.GetImage("Pause_small")
        Me.ServiceMenu.Name = "PauseServiceCM"
        Me.ServiceMenu.Size = New System.Drawing.Size(133, 22)
        Me.ServiceMenu.Text = "השהיית השירות"
        '
        'Separator5
        '
        Me.Separator5.Name = "ToolStripSeparator6"
        Me.Separator5.Size = New System.Drawing.Size(130, 6)
        '
        'ViewMenu
        '
        Me.ViewMenu.Image = ResourceLoader.GetImage("Stop_List")
        Me.ViewMenu.Name = "StopServiceCM"
        Me.ViewMenu.Size = New System.Drawing.Size(133, 22)
        Me.ViewMenu.Text = "עצירת השירות"
        '
        'HelpMenu
        '
        Me.HelpMenu.Image = ResourceLoader.GetImage("Restart_small")
        Me.HelpMenu.Name = "RestartServiceCM"
        Me.HelpMenu.Size = New System.Drawing.Size(133, 22)
        Me.HelpMenu.Text = "הפעלה מחדש"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.Image = ResourceLoader.GetImage("Resume_s")
        Me.ToolsMenu.Name = "ResumeServiceCM"
        Me.ToolsMenu.Size = New System.Drawing.Size(133, 22)
        Me.ToolsMenu.Text = "המשך השירות"
        '
        'OutputBox
        '
        Me.OutputBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutputBox.Location = New System.Drawing.Point(92, 493)
        Me.OutputBox.Name = "DescriptionRichTextBox"
        Me.OutputBox.ReadOnly = True
        Me.OutputBox.Size = New System.Drawing.Size(722, 65)
        Me.OutputBox.TabIndex = 13
        Me.OutputBox.Text = ""
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusMessage, Me.StatusTime})
        Me.StatusBar.Location = New System.Drawing.Point(0, 606)
        Me.StatusBar.Name = "StatusStrip1"
        Me.StatusBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusBar.Size = New System.Drawing.Size(820, 22)
        Me.StatusBar.TabIndex = 14
        Me.StatusBar.Text = "StatusStrip1"
        '
        'StatusMessage
        '
        Me.StatusMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.StatusMessage.Name = "uisiafut"
        Me.StatusMessage.Size = New System.Drawing.Size(261, 17)
        Me.StatusMessage.Text = "ToolStripStatusLabel1"
        '
        'StatusTime
        '
        Me.StatusTime.Name = "lasiim"
        Me.StatusTime.Size = New System.Drawing.Size(16, 17)
        Me.StatusTime.Text = "..."
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(10, 498)
        Me.TitleLabel.Name = "ShemSherutLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(76, 16)
        Me.TitleLabel.TabIndex = 15
        Me.TitleLabel.Text = "שם השירות:"
        '
        'DetailsBox
        '
        Me.DetailsBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailsBox.Location = New System.Drawing.Point(92, 564)
        Me.DetailsBox.Name = "PathRTB"
        Me.DetailsBox.ReadOnly = True
        Me.DetailsBox.Size = New System.Drawing.Size(722, 36)
        Me.DetailsBox.TabIndex = 17
        Me.DetailsBox.Text = ""
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(10, 565)
        Me.DescriptionLabel.Name = "PathLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(82, 16)
        Me.DescriptionLabel.TabIndex = 18
        Me.DescriptionLabel.Text = "מיקום התוכנה:"
        '
        'ServiceManagerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 628)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.DetailsBox)
        Me.Controls.Add(Me.OutputBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.ServiceList)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Icon = ResourceLoader.GetIcon("Mind_ebay")
        Me.Name = "ServiceManagerForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ניהול שירותים"
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ListContextMenu.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

#Region "הגדרת שירות וכלי מהמגירה"

    ''' <summary>
    ''' Key presses in the list can move the selection, so the toolbar state is recomputed here as
    ''' well as on activation.
    ''' </summary>
    Private Sub OnListKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ServiceList.KeyDown

        RefreshButtonStates()

    End Sub
#End Region

    ''' <summary>
    ''' Bound to the form's Load event, so the list is first filled when the form opens.
    ''' </summary>
    Private Sub OnRefreshClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadServices()

    End Sub

    ''' <summary>
    ''' Clicking a header sorts ascending by that column's index.
    ''' </summary>
    Private Sub OnColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ServiceList.ColumnClick
        Dim oCompare As New ColumnSorter(e.Column, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare

        ' Keeping the clicked column lets LoadServices reapply the same sort after every reload.
        _serviceCount = e.Column
    End Sub

    ''' <summary>
    ''' With Activation set to OneClick, a single click raises ItemActivate, so one click updates
    ''' the buttons.
    ''' </summary>
    Private Sub OnServiceSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServiceList.ItemActivate

        RefreshButtonStates()

    End Sub
#Region "פונקצית רענון רשימת השירותים"

    ''' <summary>
    ''' Rebuilds every row from scratch, then puts the sort and the previous selection back.
    ''' </summary>
    Public Sub LoadServices()
        Dim startType As String
        Dim startText As String
        Dim oCompare As ColumnSorter

        ' Clearing first keeps a reload from duplicating rows.
        ServiceList.Items.Clear()

        Try
            _services = System.ServiceProcess.ServiceController.GetServices()
            ' The loop variables are form fields, so UpdateCurrentItem works on the row just built
            ' in this pass.
            For Each _currentService In _services
                _currentItem = ServiceList.Items.Add(_currentService.DisplayName, 0)
                _currentItem.SubItems.Add(_currentService.Status.ToString())
                startType = CStr(Registry.GetValue("" & _currentService.ServiceName, "", ""))
                ' The string is compared with numbers through implicit conversion. A value other
                ' than 2, 4 or 3 adds no start-type column, so the later subitems shift one place
                ' left.
                If startType = 2 Then
                    _currentItem.SubItems.Add("")
                ElseIf startType = 4 Then
                    _currentItem.SubItems.Add("")
                ElseIf startType = 3 Then
                    _currentItem.SubItems.Add("")
                End If
                startText = CStr(Registry.GetValue("" & _currentService.ServiceName, "", ""))
                _currentItem.SubItems.Add(startText)
                _currentItem.SubItems.Add(_currentService.ServiceName)
                ' Called only after all of the row's subitems are added.
                Me.UpdateCurrentItem()
            Next
        Catch ex As Exception
            ' An exception ends the loop, leaving the rows added so far. The steps below still
            ' run.
            MessageBox.Show("")
        End Try

        OutputBox.Text = ""
        DetailsBox.Text = ""

        ' All five buttons stay off until RefreshButtonStates enables them for a selection.
        ResumeButton.Enabled = False
        PauseButton.Enabled = False
        StopButton.Enabled = False
        RefreshButton.Enabled = False
        ExitButton.Enabled = False

        'A1: It is ver important to make sure that if the column user ordered - it would stay like that
        oCompare = New ColumnSorter(_serviceCount, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare

        ' Index 0 is never reselected. A positive index selects whatever row sits at that position
        ' in the re-sorted list.
        If _selectedIndex > 0 Then
            ServiceList.Items(_selectedIndex).Selected = True
            RefreshButtonStates()
        End If
    End Sub
#End Region

    Public Sub StopService()
        Dim controller As System.ServiceProcess.ServiceController
        Dim oCompare As ColumnSorter

        Try
            ' SubItems(4) holds ServiceName when one of the start-type branches has added its
            ' column: status is 1, start type 2, registry text 3, name 4.
            controller = New System.ServiceProcess.ServiceController(ServiceList.SelectedItems(0).SubItems(4).Text)
            controller.Stop()
            ' If the service is not stopped within 30 seconds, WaitForStatus throws, and the Catch
            ' above handles it.
            controller.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
        Catch ex As Exception
            MsgBox("")
        End Try

        ' The index is stored before reloading so LoadServices can select the same position again.
        _selectedIndex = ServiceList.SelectedItems(0).Index
        oCompare = New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare
        LoadServices()
    End Sub

    Public Sub StartService()
        Dim controller As System.ServiceProcess.ServiceController
        Dim oCompare As ColumnSorter

        Try
            controller = New System.ServiceProcess.ServiceController(ServiceList.SelectedItems(0).SubItems(4).Text)
            controller.Start()
            ' Waits up to 30 seconds for Running; a timeout falls into the Catch.
            controller.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
        Catch ex As Exception
            MsgBox("")
        End Try

        _selectedIndex = ServiceList.SelectedItems(0).Index
        oCompare = New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare
        LoadServices()
    End Sub

    Private Sub ResetSort()
        Dim oCompare As New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare
        ' Resetting _serviceCount makes the reload keep column 0 rather than the last clicked
        ' column.
        _serviceCount = 0
        LoadServices()
    End Sub

    Private Sub LaunchServiceTool()
        Dim oCompare As ColumnSorter

        Try
            If ServiceList.SelectedItems(0).Text <> "" Then
                ' Shell with Wait True blocks the form until the hidden process exits, so the
                ' reload below sees its effect.
                Shell("" & ServiceList.SelectedItems(0).SubItems(4).Text & "", AppWinStyle.Hide, True)
            End If
        Catch ex As Exception
            MsgBox("")
        End Try

        _selectedIndex = ServiceList.SelectedItems(0).Index
        oCompare = New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare
        LoadServices()
    End Sub

    Private Sub LaunchServiceFolder()
        Dim oCompare As ColumnSorter

        Try
            If ServiceList.SelectedItems(0).Text <> "" Then
                Shell("" & ServiceList.SelectedItems(0).SubItems(4).Text & "", AppWinStyle.Hide, True)
            End If
        Catch ex As Exception
            MsgBox("")
        End Try

        _selectedIndex = ServiceList.SelectedItems(0).Index
        oCompare = New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare
        LoadServices()
    End Sub

    Private Sub LaunchServiceConsole()
        Dim oCompare As ColumnSorter

        Try
            If ServiceList.SelectedItems(0).Text <> "" Then
                Shell("" & ServiceList.SelectedItems(0).SubItems(4).Text & "", AppWinStyle.Hide, True)
            End If
        Catch ex As Exception
            MsgBox("")
        End Try

        _selectedIndex = ServiceList.SelectedItems(0).Index
        oCompare = New ColumnSorter(0, ColumnSorter.SortDirection.Ascending)
        Me.ServiceList.ListViewItemSorter = oCompare
        LoadServices()
    End Sub

    ''' <summary>
    ''' RefreshButton's click runs StopService.
    ''' </summary>
    Private Sub OnStopClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click

        Me.StopService()

    End Sub

    ''' <summary>
    ''' ExitButton's click runs StartService.
    ''' </summary>
    Private Sub OnStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click

        StartService()

    End Sub

    ''' <summary>
    ''' The FileMenu context item restores the default column-0 sort and reloads.
    ''' </summary>
    Private Sub OnResetSortClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Click

        ResetSort()

    End Sub

End Class
