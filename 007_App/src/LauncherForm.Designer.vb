Partial Class LauncherForm
    Inherits System.Windows.Forms.Form

    ' Form controls.
    Private cmdUninstall As System.Windows.Forms.Button
    Private cmdRefresh As System.Windows.Forms.Button
    Private cmdDetails As System.Windows.Forms.Button
    Private cmdPath As System.Windows.Forms.Button
    Private cmdRunInstall As System.Windows.Forms.Button
    Private cmdRegSource As System.Windows.Forms.Button
    Private colCaption As System.Windows.Forms.ColumnHeader
    Private colCompany As System.Windows.Forms.ColumnHeader
    Private colSource As System.Windows.Forms.ColumnHeader
    Private colVersion As System.Windows.Forms.ColumnHeader
    Private colName As System.Windows.Forms.ColumnHeader
    Private colLocation As System.Windows.Forms.ColumnHeader
    Private colSize As System.Windows.Forms.ColumnHeader
    Private colRegPath As System.Windows.Forms.ColumnHeader
    Private colEmpty As System.Windows.Forms.ColumnHeader
    Private components As System.ComponentModel.IContainer
    ' ListView's image lists.
    Public _smallImages As System.Windows.Forms.ImageList
    Public _largeImages As System.Windows.Forms.ImageList
    ' List view control.
    Public ItemListView As System.Windows.Forms.ListView
    Private openFileDialog As System.Windows.Forms.OpenFileDialog
    Private saveFileDialog As System.Windows.Forms.SaveFileDialog
    ' Timer.
    Private loadTimer As System.Windows.Forms.Timer
    Private barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private barManager As DevExpress.XtraBars.BarManager
    Private barMainMenu As DevExpress.XtraBars.Bar
    Private barStatus As DevExpress.XtraBars.Bar
    Private btnUninstall As DevExpress.XtraBars.BarButtonItem
    Private btnFix As DevExpress.XtraBars.BarButtonItem
    Private btnSyncSources As DevExpress.XtraBars.BarButtonItem
    Private subHardRemove As DevExpress.XtraBars.BarSubItem
    Private btnListApplications As DevExpress.XtraBars.BarButtonItem
    Private btnListDetails As DevExpress.XtraBars.BarButtonItem
    Private btnListSources As DevExpress.XtraBars.BarButtonItem
    Private btnRefresh As DevExpress.XtraBars.BarButtonItem
    Private lblStatus As DevExpress.XtraBars.BarStaticItem
    Private chkSyncSources As DevExpress.XtraBars.BarCheckItem
    Private chkHardRemoveMode As DevExpress.XtraBars.BarCheckItem
    Private barController As DevExpress.XtraBars.BarAndDockingController

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing"></param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Initialize form components.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim superToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim toolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim toolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim toolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim toolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim superToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim toolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.cmdUninstall = New System.Windows.Forms.Button
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.cmdDetails = New System.Windows.Forms.Button
        Me.cmdPath = New System.Windows.Forms.Button
        Me.cmdRunInstall = New System.Windows.Forms.Button
        Me.cmdRegSource = New System.Windows.Forms.Button
        Me.ItemListView = New System.Windows.Forms.ListView
        Me.colCaption = New System.Windows.Forms.ColumnHeader
        Me.colSource = New System.Windows.Forms.ColumnHeader
        Me.colVersion = New System.Windows.Forms.ColumnHeader
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colLocation = New System.Windows.Forms.ColumnHeader
        Me.colSize = New System.Windows.Forms.ColumnHeader
        Me.colCompany = New System.Windows.Forms.ColumnHeader
        Me.colRegPath = New System.Windows.Forms.ColumnHeader
        Me.colEmpty = New System.Windows.Forms.ColumnHeader
        Me._largeImages = New System.Windows.Forms.ImageList(Me.components)
        Me._smallImages = New System.Windows.Forms.ImageList(Me.components)
        Me.saveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.loadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.barManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barMainMenu = New DevExpress.XtraBars.Bar
        Me.btnUninstall = New DevExpress.XtraBars.BarButtonItem
        Me.btnFix = New DevExpress.XtraBars.BarButtonItem
        Me.btnSyncSources = New DevExpress.XtraBars.BarButtonItem
        Me.subHardRemove = New DevExpress.XtraBars.BarSubItem
        Me.btnListApplications = New DevExpress.XtraBars.BarButtonItem
        Me.btnListDetails = New DevExpress.XtraBars.BarButtonItem
        Me.btnListSources = New DevExpress.XtraBars.BarButtonItem
        Me.btnRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.chkSyncSources = New DevExpress.XtraBars.BarCheckItem
        Me.chkHardRemoveMode = New DevExpress.XtraBars.BarCheckItem
        Me.barStatus = New DevExpress.XtraBars.Bar
        Me.lblStatus = New DevExpress.XtraBars.BarStaticItem
        Me.barController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdUninstall
        '
        Me.cmdUninstall.Location = New System.Drawing.Point(0, 0)
        Me.cmdUninstall.Name = "cmdUninstall"
        Me.cmdUninstall.Size = New System.Drawing.Size(75, 23)
        Me.cmdUninstall.TabIndex = 0
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(0, 0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefresh.TabIndex = 0
        '
        'cmdDetails
        '
        Me.cmdDetails.Location = New System.Drawing.Point(0, 0)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.Size = New System.Drawing.Size(75, 23)
        Me.cmdDetails.TabIndex = 0
        '
        'cmdPath
        '
        Me.cmdPath.Location = New System.Drawing.Point(0, 0)
        Me.cmdPath.Name = "cmdPath"
        Me.cmdPath.Size = New System.Drawing.Size(75, 23)
        Me.cmdPath.TabIndex = 0
        '
        'cmdRunInstall
        '
        Me.cmdRunInstall.Location = New System.Drawing.Point(0, 0)
        Me.cmdRunInstall.Name = "cmdRunInstall"
        Me.cmdRunInstall.Size = New System.Drawing.Size(75, 23)
        Me.cmdRunInstall.TabIndex = 0
        '
        'cmdRegSource
        '
        Me.cmdRegSource.Location = New System.Drawing.Point(0, 0)
        Me.cmdRegSource.Name = "cmdRegSource"
        Me.cmdRegSource.Size = New System.Drawing.Size(75, 23)
        Me.cmdRegSource.TabIndex = 0
        '
        'ItemListView
        '
        Me.ItemListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCaption, Me.colSource, Me.colVersion, Me.colName, Me.colLocation, Me.colSize, Me.colCompany, Me.colRegPath, Me.colEmpty})
        Me.ItemListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemListView.FullRowSelect = True
        Me.ItemListView.HideSelection = False
        Me.ItemListView.LargeImageList = Me._largeImages
        Me.ItemListView.Location = New System.Drawing.Point(0, 24)
        Me.ItemListView.MultiSelect = False
        Me.ItemListView.Name = "ItemListView"
        Me.ItemListView.Size = New System.Drawing.Size(880, 540)
        Me.ItemListView.SmallImageList = Me._smallImages
        Me.ItemListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ItemListView.TabIndex = 11
        Me.ItemListView.UseCompatibleStateImageBehavior = False
        AddHandler Me.ItemListView.SelectedIndexChanged, AddressOf Me.SelectionChanged
        AddHandler Me.ItemListView.DoubleClick, AddressOf Me.ItemListView_DoubleClick
        AddHandler Me.ItemListView.MouseUp, AddressOf Me.ItemListView_MouseUp
        AddHandler Me.ItemListView.ColumnClick, AddressOf Me.ItemListView_ColumnClick
        '
        'colCaption
        '
        Me.colCaption.Text = "Caption"
        Me.colCaption.Width = 300
        '
        'colSource
        '
        Me.colSource.Text = "Source"
        Me.colSource.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colSource.Width = 75
        '
        'colVersion
        '
        Me.colVersion.Text = "Version"
        Me.colVersion.Width = 80
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 80
        '
        'colLocation
        '
        Me.colLocation.Text = "Location"
        '
        'colSize
        '
        Me.colSize.Text = "Size"
        Me.colSize.Width = 80
        '
        'colCompany
        '
        Me.colCompany.Text = "Company info"
        '
        'colRegPath
        '
        Me.colRegPath.Text = "Reg path [UninstallString]"
        '
        'colEmpty
        '
        Me.colEmpty.Text = ""
        Me.colEmpty.Width = 0
        '
        '_largeImages
        '
        Me._largeImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me._largeImages.ImageSize = New System.Drawing.Size(32, 32)
        Me._largeImages.TransparentColor = System.Drawing.Color.Transparent
        '
        '_smallImages
        '
        Me._smallImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me._smallImages.ImageSize = New System.Drawing.Size(16, 16)
        Me._smallImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'loadTimer
        '
        AddHandler Me.loadTimer.Tick, AddressOf Me.DataChanged
        '
        'barManager
        '
        Me.barManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.barMainMenu, Me.barStatus})
        Me.barManager.Controller = Me.barController
        Me.barManager.DockControls.Add(Me.barDockControlRight)
        Me.barManager.DockControls.Add(Me.barDockControlBottom)
        Me.barManager.DockControls.Add(Me.barDockControlLeft)
        Me.barManager.DockControls.Add(Me.barDockControlTop)
        Me.barManager.Form = Me
        Me.barManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnUninstall, Me.btnFix, Me.btnSyncSources, Me.subHardRemove, Me.btnListApplications, Me.btnListDetails, Me.btnListSources, Me.btnRefresh, Me.lblStatus, Me.chkSyncSources, Me.chkHardRemoveMode})
        Me.barManager.MainMenu = Me.barMainMenu
        Me.barManager.MaxItemId = 12
        Me.barManager.StatusBar = Me.barStatus
        '
        'barMainMenu
        '
        Me.barMainMenu.BarName = "MainMenuBar"
        Me.barMainMenu.DockCol = 0
        Me.barMainMenu.DockRow = 0
        Me.barMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.barMainMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnUninstall), New DevExpress.XtraBars.LinkPersistInfo(Me.btnFix), New DevExpress.XtraBars.LinkPersistInfo(Me.btnSyncSources), New DevExpress.XtraBars.LinkPersistInfo(Me.subHardRemove), New DevExpress.XtraBars.LinkPersistInfo(Me.btnRefresh), New DevExpress.XtraBars.LinkPersistInfo(Me.chkSyncSources, True), New DevExpress.XtraBars.LinkPersistInfo(Me.chkHardRemoveMode)})
        Me.barMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.barMainMenu.OptionsBar.MultiLine = True
        Me.barMainMenu.OptionsBar.UseWholeRow = True
        Me.barMainMenu.Text = "MainMenuBar"
        '
        'btnUninstall
        '
        Me.btnUninstall.Caption = "Uninstall"
        Me.btnUninstall.Enabled = False
        Me.btnUninstall.Id = 0
        Me.btnUninstall.Name = "btnUninstall"
        Me.btnUninstall.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        toolTipTitleItem1.Text = "Uninstall"
        toolTipItem1.LeftIndent = 6
        toolTipItem1.Text = "Set focused application to a list of applications to uninstall."
        superToolTip1.Items.Add(toolTipTitleItem1)
        superToolTip1.Items.Add(toolTipItem1)
        Me.btnUninstall.SuperTip = superToolTip1
        AddHandler Me.btnUninstall.ItemClick, AddressOf Me.Uninstall_Click
        '
        'btnFix
        '
        Me.btnFix.Caption = "Fix"
        Me.btnFix.Enabled = False
        Me.btnFix.Id = 1
        Me.btnFix.Name = "btnFix"
        Me.btnFix.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        toolTipTitleItem2.Text = "Fix"
        toolTipItem2.LeftIndent = 6
        toolTipItem2.Text = "Try to fix uninstall registry path with information of an application executab" & _
            "le path."
        superToolTip2.Items.Add(toolTipTitleItem2)
        superToolTip2.Items.Add(toolTipItem2)
        Me.btnFix.SuperTip = superToolTip2
        AddHandler Me.btnFix.ItemClick, AddressOf Me.RegUninstall_Click
        '
        'btnSyncSources
        '
        Me.btnSyncSources.Caption = "Sync sources"
        Me.btnSyncSources.Enabled = False
        Me.btnSyncSources.Id = 2
        Me.btnSyncSources.Name = "btnSyncSources"
        Me.btnSyncSources.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        toolTipTitleItem3.Text = "Sync sources"
        toolTipItem3.LeftIndent = 6
        toolTipItem3.Text = "Some times when a database is created correctly it may happens that an appli" & _
            "cation path in a windows registry is not exists."
        superToolTip3.Items.Add(toolTipTitleItem3)
        superToolTip3.Items.Add(toolTipItem3)
        Me.btnSyncSources.SuperTip = superToolTip3
        AddHandler Me.btnSyncSources.ItemClick, AddressOf Me.SyncSource_Click
        '
        'subHardRemove
        '
        Me.subHardRemove.Caption = "Hard remove"
        Me.subHardRemove.Id = 3
        Me.subHardRemove.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnListApplications), New DevExpress.XtraBars.LinkPersistInfo(Me.btnListDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.btnListSources)})
        Me.subHardRemove.Name = "subHardRemove"
        Me.subHardRemove.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        toolTipTitleItem4.Text = "Hard remove"
        toolTipItem4.LeftIndent = 6
        toolTipItem4.Text = "Hard remove application files by just remove all files."
        superToolTip4.Items.Add(toolTipTitleItem4)
        superToolTip4.Items.Add(toolTipItem4)
        Me.subHardRemove.SuperTip = superToolTip4
        '
        'btnListApplications
        '
        Me.btnListApplications.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnListApplications.Caption = "List applications"
        Me.btnListApplications.Down = True
        Me.btnListApplications.Id = 4
        Me.btnListApplications.Name = "btnListApplications"
        AddHandler Me.btnListApplications.ItemClick, AddressOf Me.ListApplications_Click
        '
        'btnListDetails
        '
        Me.btnListDetails.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnListDetails.Caption = "List more details"
        Me.btnListDetails.Id = 5
        Me.btnListDetails.Name = "btnListDetails"
        AddHandler Me.btnListDetails.ItemClick, AddressOf Me.ListDetails_Click
        '
        'btnListSources
        '
        Me.btnListSources.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnListSources.Caption = "List sources"
        Me.btnListSources.Id = 6
        Me.btnListSources.Name = "btnListSources"
        AddHandler Me.btnListSources.ItemClick, AddressOf Me.SourcesList_Click
        '
        'btnRefresh
        '
        Me.btnRefresh.Caption = "Refresh"
        Me.btnRefresh.Id = 7
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        toolTipTitleItem5.Text = "Refresh"
        superToolTip5.Items.Add(toolTipTitleItem5)
        Me.btnRefresh.SuperTip = superToolTip5
        AddHandler Me.btnRefresh.ItemClick, AddressOf Me.Refresh_Click
        '
        'chkSyncSources
        '
        Me.chkSyncSources.Caption = "Sync sources"
        Me.chkSyncSources.Id = 10
        Me.chkSyncSources.Name = "chkSyncSources"
        Me.chkSyncSources.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        AddHandler Me.chkSyncSources.CheckedChanged, AddressOf Me.Sync_Click
        '
        'chkHardRemoveMode
        '
        Me.chkHardRemoveMode.Caption = "Hard remove mode"
        Me.chkHardRemoveMode.Id = 11
        Me.chkHardRemoveMode.Name = "chkHardRemoveMode"
        AddHandler Me.chkHardRemoveMode.CheckedChanged, AddressOf Me.HardRemoveMode_Click
        '
        'barStatus
        '
        Me.barStatus.BarName = "StatusBar"
        Me.barStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatus.DockCol = 0
        Me.barStatus.DockRow = 0
        Me.barStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.lblStatus)})
        Me.barStatus.OptionsBar.AllowQuickCustomization = False
        Me.barStatus.OptionsBar.DrawDragBorder = False
        Me.barStatus.OptionsBar.UseWholeRow = True
        Me.barStatus.Text = "StatusBar"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.lblStatus.Caption = ""
        Me.lblStatus.Id = 9
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.TextAlignment = System.Drawing.StringAlignment.Near
        Me.lblStatus.Width = 32
        '
        'barController
        '
        Me.barController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.barController.LookAndFeel.UseWindowsXPTheme = True
        '
        'LauncherForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(880, 585)
        Me.Controls.Add(Me.ItemListView)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlRight)
        Me.MinimizeBox = False
        Me.Name = "LauncherForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Installed applications"
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
