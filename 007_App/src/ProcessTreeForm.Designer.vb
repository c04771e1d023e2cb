Partial Class ProcessTreeForm
    Inherits ExpandablePanel

    Private TreeImageList As System.Windows.Forms.ImageList
    Public StateImages As System.Windows.Forms.ImageList
    Public Tree As DevExpress.XtraTreeList.TreeList
    Private barManager As DevExpress.XtraBars.BarManager
    Private mainToolbar As DevExpress.XtraBars.Bar
    Private barStatusBar As DevExpress.XtraBars.Bar
    Private barDockControlTop As DevExpress.XtraBars.BarDockControl
    Private barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Private barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Private barDockControlRight As DevExpress.XtraBars.BarDockControl
    Private cmdRefreshAll As DevExpress.XtraBars.BarButtonItem
    Private cmdKillProcess As DevExpress.XtraBars.BarButtonItem
    Private cmdOpenFilesFolder As DevExpress.XtraBars.BarButtonItem
    Private cmdSearch As DevExpress.XtraBars.BarSubItem
    Private cmdInterests As DevExpress.XtraBars.BarSubItem
    Private cmdSetPriority As DevExpress.XtraBars.BarButtonItem
    Private cmdShowMemory As DevExpress.XtraBars.BarButtonItem
    Private cmdShowNetWork As DevExpress.XtraBars.BarButtonItem
    Private cmdShowCPU As DevExpress.XtraBars.BarButtonItem
    Private cmdShowThreads As DevExpress.XtraBars.BarButtonItem
    Private cmdShowFiles As DevExpress.XtraBars.BarButtonItem
    Private cmdAddProcess As DevExpress.XtraBars.BarButtonItem
    Private cmdDeleteProcess As DevExpress.XtraBars.BarButtonItem
    Private Close As DevExpress.XtraBars.BarSubItem
    Private cmdCloseProcess As DevExpress.XtraBars.BarButtonItem
    Private cmdPingIP As DevExpress.XtraBars.BarButtonItem
    Private cmdCheckWiki As DevExpress.XtraBars.BarButtonItem
    Private barAndDockingController As DevExpress.XtraBars.BarAndDockingController
    Private BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Private cmdAbout As DevExpress.XtraBars.BarButtonItem
    Private cmdAddToList As DevExpress.XtraBars.BarButtonItem
    Private cmdKillListed As DevExpress.XtraBars.BarButtonItem
    Private lstStatus As System.Windows.Forms.Label
    Private cmdOpenDefinition As DevExpress.XtraBars.BarButtonItem
    Private mnuStatus As DevExpress.XtraBars.BarStaticItem
    Private tlcItem As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcPath As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcNetworkLoad As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcProcessID As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcMemoryUsage As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcProcesses As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcCPULoad As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcThreads As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcWindowTitle As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private tlcPID As DevExpress.XtraTreeList.Columns.TreeListColumn

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProcessTreeForm))
        Me.Tree = New DevExpress.XtraTreeList.TreeList
        Me.tlcItem = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcNetworkLoad = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcProcessID = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcMemoryUsage = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcCPULoad = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcThreads = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcPath = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcPID = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcProcesses = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.tlcWindowTitle = New DevExpress.XtraTreeList.Columns.TreeListColumn
        Me.TreeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.StateImages = New System.Windows.Forms.ImageList(Me.components)
        Me.barManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.mainToolbar = New DevExpress.XtraBars.Bar
        Me.cmdRefreshAll = New DevExpress.XtraBars.BarButtonItem
        Me.cmdKillProcess = New DevExpress.XtraBars.BarButtonItem
        Me.cmdOpenFilesFolder = New DevExpress.XtraBars.BarButtonItem
        Me.cmdSearch = New DevExpress.XtraBars.BarSubItem
        Me.cmdShowCPU = New DevExpress.XtraBars.BarButtonItem
        Me.cmdShowThreads = New DevExpress.XtraBars.BarButtonItem
        Me.cmdSetPriority = New DevExpress.XtraBars.BarButtonItem
        Me.cmdShowNetWork = New DevExpress.XtraBars.BarButtonItem
        Me.cmdShowMemory = New DevExpress.XtraBars.BarButtonItem
        Me.cmdShowFiles = New DevExpress.XtraBars.BarButtonItem
        Me.cmdInterests = New DevExpress.XtraBars.BarSubItem
        Me.cmdAddProcess = New DevExpress.XtraBars.BarButtonItem
        Me.cmdDeleteProcess = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.cmdAbout = New DevExpress.XtraBars.BarButtonItem
        Me.cmdAddToList = New DevExpress.XtraBars.BarButtonItem
        Me.cmdKillListed = New DevExpress.XtraBars.BarButtonItem
        Me.cmdOpenDefinition = New DevExpress.XtraBars.BarButtonItem
        Me.barStatusBar = New DevExpress.XtraBars.Bar
        Me.mnuStatus = New DevExpress.XtraBars.BarStaticItem
        Me.barAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.Close = New DevExpress.XtraBars.BarSubItem
        Me.cmdCloseProcess = New DevExpress.XtraBars.BarButtonItem
        Me.cmdPingIP = New DevExpress.XtraBars.BarButtonItem
        Me.cmdCheckWiki = New DevExpress.XtraBars.BarButtonItem
        Me.lstStatus = New System.Windows.Forms.Label
        CType(Me.Tree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(911, 18)
        Me._headerLabel.Visible = False
        '
        'Tree
        '
        Me.Tree.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.Tree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tree.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Tree.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.Tree.Appearance.Empty.Options.UseBackColor = True
        Me.Tree.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Tree.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.EvenRow.Options.UseBackColor = True
        Me.Tree.Appearance.EvenRow.Options.UseForeColor = True
        Me.Tree.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.Tree.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.FocusedCell.Options.UseBackColor = True
        Me.Tree.Appearance.FocusedCell.Options.UseForeColor = True
        Me.Tree.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(194, Byte), Integer))
        Me.Tree.Appearance.FocusedRow.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.FocusedRow.Options.UseBackColor = True
        Me.Tree.Appearance.FocusedRow.Options.UseForeColor = True
        Me.Tree.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.Tree.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.Tree.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.FooterPanel.Options.UseBackColor = True
        Me.Tree.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.Tree.Appearance.FooterPanel.Options.UseForeColor = True
        Me.Tree.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.Tree.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.Tree.Appearance.GroupButton.Options.UseBackColor = True
        Me.Tree.Appearance.GroupButton.Options.UseBorderColor = True
        Me.Tree.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Tree.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Tree.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.GroupFooter.Options.UseBackColor = True
        Me.Tree.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.Tree.Appearance.GroupFooter.Options.UseForeColor = True
        Me.Tree.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Tree.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.Tree.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.Tree.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.Tree.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.Tree.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.Gainsboro
        Me.Tree.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Tree.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.Tree.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.Tree.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.Tree.Appearance.HorzLine.Options.UseBackColor = True
        Me.Tree.Appearance.OddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Tree.Appearance.OddRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Tree.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.OddRow.Options.UseBackColor = True
        Me.Tree.Appearance.OddRow.Options.UseBorderColor = True
        Me.Tree.Appearance.OddRow.Options.UseForeColor = True
        Me.Tree.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Tree.Appearance.Preview.Font = New System.Drawing.Font("Tahoma", 7.5!)
        Me.Tree.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Tree.Appearance.Preview.Options.UseBackColor = True
        Me.Tree.Appearance.Preview.Options.UseFont = True
        Me.Tree.Appearance.Preview.Options.UseForeColor = True
        Me.Tree.Appearance.Row.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Tree.Appearance.Row.BorderColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Tree.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.Row.Options.UseBackColor = True
        Me.Tree.Appearance.Row.Options.UseBorderColor = True
        Me.Tree.Appearance.Row.Options.UseForeColor = True
        Me.Tree.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Tree.Appearance.SelectedRow.ForeColor = System.Drawing.Color.Black
        Me.Tree.Appearance.SelectedRow.Options.UseBackColor = True
        Me.Tree.Appearance.SelectedRow.Options.UseForeColor = True
        Me.Tree.Appearance.TreeLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Tree.Appearance.TreeLine.Options.UseBackColor = True
        Me.Tree.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(175, Byte), Integer))
        Me.Tree.Appearance.VertLine.Options.UseBackColor = True
        Me.Tree.BestFitVisibleOnly = True
        Me.Tree.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.tlcItem, Me.tlcNetworkLoad, Me.tlcProcessID, Me.tlcMemoryUsage, Me.tlcCPULoad, Me.tlcThreads, Me.tlcPath, Me.tlcPID, Me.tlcProcesses, Me.tlcWindowTitle})
        Me.Tree.ColumnsImageList = Me.TreeImageList
        Me.Tree.Location = New System.Drawing.Point(3, 44)
        Me.Tree.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Tree.LookAndFeel.UseWindowsXPTheme = True
        Me.Tree.Name = "lstProcesses"
        Me.Tree.OptionsBehavior.Editable = False
        Me.Tree.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.Tree.OptionsView.EnableAppearanceEvenRow = True
        Me.Tree.OptionsView.EnableAppearanceOddRow = True
        Me.Tree.SelectImageList = Me.TreeImageList
        Me.Tree.Size = New System.Drawing.Size(903, 397)
        Me.Tree.TabIndex = 6
        Me.Tree.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.Solid
        AddHandler Me.Tree.NodeCellStyle, AddressOf Me.Tree_NodeCellStyle
        AddHandler Me.Tree.FocusedNodeChanged, AddressOf Me.Tree_FocusedNodeChanged
        AddHandler Me.Tree.DoubleClick, AddressOf Me.Tree_DoubleClick
        AddHandler Me.Tree.NodeChanged, AddressOf Me.Tree_NodeChanged
        '
        'tlcItem
        '
        Me.tlcItem.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcItem.AppearanceHeader.Options.UseForeColor = True
        Me.tlcItem.AppearanceHeader.Options.UseTextOptions = True
        Me.tlcItem.Caption = "Item"
        Me.tlcItem.FieldName = "Item"
        Me.tlcItem.Name = "tlcItem"
        Me.tlcItem.UnboundType = DevExpress.XtraTreeList.Data.UnboundColumnType.[String]
        Me.tlcItem.Visible = True
        Me.tlcItem.VisibleIndex = 0
        Me.tlcItem.Width = 206
        '
        'tlcNetworkLoad
        '
        Me.tlcNetworkLoad.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcNetworkLoad.AppearanceHeader.Options.UseForeColor = True
        Me.tlcNetworkLoad.Caption = "Network"
        Me.tlcNetworkLoad.FieldName = "Network"
        Me.tlcNetworkLoad.Name = "tlcNetworkLoad"
        Me.tlcNetworkLoad.Visible = True
        Me.tlcNetworkLoad.VisibleIndex = 1
        Me.tlcNetworkLoad.Width = 32
        '
        'tlcProcessID
        '
        Me.tlcProcessID.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcProcessID.AppearanceHeader.Options.UseForeColor = True
        Me.tlcProcessID.Caption = "Memory"
        Me.tlcProcessID.FieldName = "Memory"
        Me.tlcProcessID.Name = "tlcProcessID"
        Me.tlcProcessID.Visible = True
        Me.tlcProcessID.VisibleIndex = 2
        Me.tlcProcessID.Width = 57
        '
        'tlcMemoryUsage
        '
        Me.tlcMemoryUsage.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcMemoryUsage.AppearanceHeader.Options.UseForeColor = True
        Me.tlcMemoryUsage.Caption = "Memory Usage"
        Me.tlcMemoryUsage.FieldName = "MemoryUsage"
        Me.tlcMemoryUsage.Name = "tlcMemoryUsage"
        Me.tlcMemoryUsage.Visible = True
        Me.tlcMemoryUsage.VisibleIndex = 3
        Me.tlcMemoryUsage.Width = 83
        '
        'tlcCPULoad
        '
        Me.tlcCPULoad.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcCPULoad.AppearanceHeader.Options.UseForeColor = True
        Me.tlcCPULoad.Caption = "CPU"
        Me.tlcCPULoad.FieldName = "CPU"
        Me.tlcCPULoad.Name = "tlcCPULoad"
        Me.tlcCPULoad.Visible = True
        Me.tlcCPULoad.VisibleIndex = 4
        Me.tlcCPULoad.Width = 53
        '
        'tlcThreads
        '
        Me.tlcThreads.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcThreads.AppearanceHeader.Options.UseForeColor = True
        Me.tlcThreads.Caption = "Threads"
        Me.tlcThreads.FieldName = "Threads"
        Me.tlcThreads.Name = "tlcThreads"
        Me.tlcThreads.Visible = True
        Me.tlcThreads.VisibleIndex = 5
        Me.tlcThreads.Width = 206
        '
        'tlcPath
        '
        Me.tlcPath.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcPath.AppearanceHeader.Options.UseForeColor = True
        Me.tlcPath.Caption = "Path"
        Me.tlcPath.FieldName = "Path"
        Me.tlcPath.Name = "tlcPath"
        Me.tlcPath.Visible = True
        Me.tlcPath.VisibleIndex = 6
        Me.tlcPath.Width = 20
        '
        'tlcPID
        '
        Me.tlcPID.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcPID.AppearanceHeader.Options.UseForeColor = True
        Me.tlcPID.Caption = "Windows"
        Me.tlcPID.FieldName = "Windows"
        Me.tlcPID.Name = "tlcPID"
        Me.tlcPID.Visible = True
        Me.tlcPID.VisibleIndex = 7
        Me.tlcPID.Width = 20
        '
        'tlcProcesses
        '
        Me.tlcProcesses.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcProcesses.AppearanceHeader.Options.UseForeColor = True
        Me.tlcProcesses.Caption = "Processes"
        Me.tlcProcesses.FieldName = "Processes"
        Me.tlcProcesses.Name = "tlcProcesses"
        Me.tlcProcesses.Visible = True
        Me.tlcProcesses.VisibleIndex = 8
        Me.tlcProcesses.Width = 122
        '
        'tlcWindowTitle
        '
        Me.tlcWindowTitle.AppearanceHeader.ForeColor = System.Drawing.Color.Navy
        Me.tlcWindowTitle.AppearanceHeader.Options.UseForeColor = True
        Me.tlcWindowTitle.Caption = "Window"
        Me.tlcWindowTitle.FieldName = "Window"
        Me.tlcWindowTitle.Name = "tlcWindowTitle"
        Me.tlcWindowTitle.Visible = True
        Me.tlcWindowTitle.VisibleIndex = 9
        Me.tlcWindowTitle.Width = 83
        '
        'TreeImageList
        '
        Me.TreeImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.TreeImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.TreeImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'StateImages
        '
        Me.StateImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.StateImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.StateImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'barManager
        '
        Me.barManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.mainToolbar, Me.barStatusBar})
        Me.barManager.Controller = Me.barAndDockingController
        Me.barManager.DockControls.Add(Me.barDockControlTop)
        Me.barManager.DockControls.Add(Me.barDockControlBottom)
        Me.barManager.DockControls.Add(Me.barDockControlLeft)
        Me.barManager.DockControls.Add(Me.barDockControlRight)
        Me.barManager.Form = Me
        Me.barManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.cmdRefreshAll, Me.cmdKillProcess, Me.cmdOpenFilesFolder, Me.cmdSearch, Me.cmdInterests, Me.cmdSetPriority, Me.cmdShowMemory, Me.cmdShowNetWork, Me.cmdShowCPU, Me.cmdShowThreads, Me.cmdShowFiles, Me.cmdAddProcess, Me.cmdDeleteProcess, Me.Close, Me.cmdCloseProcess, Me.cmdPingIP, Me.cmdCheckWiki, Me.BarSubItem1, Me.cmdAbout, Me.cmdAddToList, Me.cmdKillListed, Me.cmdOpenDefinition, Me.mnuStatus})
        Me.barManager.MaxItemId = 28
        Me.barManager.StatusBar = Me.barStatusBar
        '
        'mainToolbar
        '
        Me.mainToolbar.BarName = "Toolbar"
        Me.mainToolbar.DockCol = 0
        Me.mainToolbar.DockRow = 0
        Me.mainToolbar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.mainToolbar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdRefreshAll, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdKillProcess, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdOpenFilesFolder, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdSearch, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdInterests, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.cmdOpenDefinition, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.mainToolbar.Text = "Toolbar"
        '
        'cmdRefreshAll
        '
        Me.cmdRefreshAll.Caption = "Refresh"
        Me.cmdRefreshAll.Glyph = CType(resources.GetObject("cmdRefreshAll.Glyph"), System.Drawing.Image)
        Me.cmdRefreshAll.Id = 0
        Me.cmdRefreshAll.Name = "cmdRefreshAll"
        AddHandler Me.cmdRefreshAll.ItemClick, AddressOf Me.cmdRefreshAll_ItemClick
        '
        'cmdKillProcess
        '
        Me.cmdKillProcess.Caption = "Kill Process"
        Me.cmdKillProcess.Glyph = CType(resources.GetObject("cmdKillProcess.Glyph"), System.Drawing.Image)
        Me.cmdKillProcess.Id = 1
        Me.cmdKillProcess.Name = "cmdKillProcess"
        AddHandler Me.cmdKillProcess.ItemClick, AddressOf Me.cmdKillProcess_ItemClick
        '
        'cmdOpenFilesFolder
        '
        Me.cmdOpenFilesFolder.Caption = "Open Process Directory"
        Me.cmdOpenFilesFolder.Glyph = CType(resources.GetObject("cmdOpenFilesFolder.Glyph"), System.Drawing.Image)
        Me.cmdOpenFilesFolder.Id = 2
        Me.cmdOpenFilesFolder.Name = "cmdOpenFilesFolder"
        AddHandler Me.cmdOpenFilesFolder.ItemClick, AddressOf Me.cmdOpenFilesFolder_ItemClick
        '
        'cmdSearch
        '
        Me.cmdSearch.Caption = "Search"
        Me.cmdSearch.Glyph = CType(resources.GetObject("cmdSearch.Glyph"), System.Drawing.Image)
        Me.cmdSearch.Id = 4
        Me.cmdSearch.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdShowCPU), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdShowThreads), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdSetPriority), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdShowNetWork), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdShowMemory), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdShowFiles)})
        Me.cmdSearch.Name = "cmdSearch"
        '
        'cmdShowCPU
        '
        Me.cmdShowCPU.Caption = "CPU"
        Me.cmdShowCPU.Id = 9
        Me.cmdShowCPU.Name = "cmdShowCPU"
        AddHandler Me.cmdShowCPU.ItemClick, AddressOf Me.cmdShowCPU_ItemClick
        '
        'cmdShowThreads
        '
        Me.cmdShowThreads.Caption = "Threads"
        Me.cmdShowThreads.Id = 10
        Me.cmdShowThreads.Name = "cmdShowThreads"
        AddHandler Me.cmdShowThreads.ItemClick, AddressOf Me.cmdShowThreads_ItemClick
        '
        'cmdSetPriority
        '
        Me.cmdSetPriority.Caption = ""
        Me.cmdSetPriority.Id = 6
        Me.cmdSetPriority.Name = ""
        AddHandler Me.cmdSetPriority.ItemClick, AddressOf Me.cmdSetPriority_ItemClick
        '
        'cmdShowNetWork
        '
        Me.cmdShowNetWork.Caption = "Network"
        Me.cmdShowNetWork.Id = 8
        Me.cmdShowNetWork.Name = "cmdShowNetWork"
        AddHandler Me.cmdShowNetWork.ItemClick, AddressOf Me.cmdShowNetWork_ItemClick
        '
        'cmdShowMemory
        '
        Me.cmdShowMemory.Caption = "Memory"
        Me.cmdShowMemory.Id = 7
        Me.cmdShowMemory.Name = "cmdShowMemory"
        AddHandler Me.cmdShowMemory.ItemClick, AddressOf Me.cmdShowMemory_ItemClick
        '
        'cmdShowFiles
        '
        Me.cmdShowFiles.Caption = "Files"
        Me.cmdShowFiles.Id = 11
        Me.cmdShowFiles.Name = "cmdShowFiles"
        AddHandler Me.cmdShowFiles.ItemClick, AddressOf Me.cmdShowFiles_ItemClick
        '
        'cmdInterests
        '
        Me.cmdInterests.Caption = "Show Info Window"
        Me.cmdInterests.Glyph = CType(resources.GetObject("cmdInterests.Glyph"), System.Drawing.Image)
        Me.cmdInterests.Id = 5
        Me.cmdInterests.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddProcess), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdDeleteProcess), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.BarSubItem1, False)})
        Me.cmdInterests.Name = "cmdInterests"
        '
        'cmdAddProcess
        '
        Me.cmdAddProcess.Caption = "Add Process"
        Me.cmdAddProcess.Id = 12
        Me.cmdAddProcess.Name = "cmdAddProcess"
        AddHandler Me.cmdAddProcess.ItemClick, AddressOf Me.cmdAddProcess_ItemClick
        '
        'cmdDeleteProcess
        '
        Me.cmdDeleteProcess.Caption = "Delete Process"
        Me.cmdDeleteProcess.Id = 13
        Me.cmdDeleteProcess.Name = "cmdDeleteProcess"
        AddHandler Me.cmdDeleteProcess.ItemClick, AddressOf Me.cmdDeleteProcess_ItemClick
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Process Inspect"
        Me.BarSubItem1.Id = 21
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAbout), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdAddToList), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdKillListed)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'cmdAbout
        '
        Me.cmdAbout.Caption = ""
        Me.cmdAbout.Id = 22
        Me.cmdAbout.Name = ""
        AddHandler Me.cmdAbout.ItemClick, AddressOf Me.cmdAbout_ItemClick
        '
        'cmdAddToList
        '
        Me.cmdAddToList.Caption = ""
        Me.cmdAddToList.Id = 23
        Me.cmdAddToList.Name = ""
        AddHandler Me.cmdAddToList.ItemClick, AddressOf Me.cmdAddToList_ItemClick
        '
        'cmdKillListed
        '
        Me.cmdKillListed.Caption = ""
        Me.cmdKillListed.Id = 24
        Me.cmdKillListed.Name = ""
        AddHandler Me.cmdKillListed.ItemClick, AddressOf Me.cmdKillListed_ItemClick
        '
        'cmdOpenDefinition
        '
        Me.cmdOpenDefinition.Caption = "Open Definition"
        Me.cmdOpenDefinition.Glyph = CType(resources.GetObject("cmdOpenDefinition.Glyph"), System.Drawing.Image)
        Me.cmdOpenDefinition.Id = 25
        Me.cmdOpenDefinition.Name = "cmdOpenDefinition"
        AddHandler Me.cmdOpenDefinition.ItemClick, AddressOf Me.cmdOpenDefinition_ItemClick
        '
        'barStatusBar
        '
        Me.barStatusBar.BarName = "Statusbar"
        Me.barStatusBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.barStatusBar.DockCol = 0
        Me.barStatusBar.DockRow = 0
        Me.barStatusBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.barStatusBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuStatus)})
        Me.barStatusBar.OptionsBar.AllowQuickCustomization = False
        Me.barStatusBar.OptionsBar.DrawDragBorder = False
        Me.barStatusBar.OptionsBar.UseWholeRow = True
        Me.barStatusBar.Text = "Statusbar"
        '
        'mnuStatus
        '
        Me.mnuStatus.Caption = "Ready"
        Me.mnuStatus.Id = 27
        Me.mnuStatus.Name = "mnuStatus"
        Me.mnuStatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barAndDockingController
        '
        Me.barAndDockingController.LookAndFeel.UseDefaultLookAndFeel = False
        Me.barAndDockingController.LookAndFeel.UseWindowsXPTheme = True
        '
        'Close
        '
        Me.Close.Caption = "Close"
        Me.Close.Id = 16
        Me.Close.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.cmdCloseProcess), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdPingIP), New DevExpress.XtraBars.LinkPersistInfo(Me.cmdCheckWiki)})
        Me.Close.Name = "Close"
        '
        'cmdCloseProcess
        '
        Me.cmdCloseProcess.Caption = "Close Process"
        Me.cmdCloseProcess.Id = 17
        Me.cmdCloseProcess.Name = "cmdCloseProcess"
        '
        'cmdPingIP
        '
        Me.cmdPingIP.Caption = "Ping IP"
        Me.cmdPingIP.Id = 18
        Me.cmdPingIP.Name = "cmdPingIP"
        '
        'cmdCheckWiki
        '
        Me.cmdCheckWiki.Caption = "Check WiKi"
        Me.cmdCheckWiki.Id = 19
        Me.cmdCheckWiki.Name = "cmdCheckWiki"
        '
        'lstStatus
        '
        Me.lstStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lstStatus.ForeColor = System.Drawing.Color.Navy
        Me.lstStatus.Location = New System.Drawing.Point(3, 444)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(903, 49)
        Me.lstStatus.TabIndex = 8
        Me.lstStatus.Text = "Select a process to show more info."
        '
        'ProcessTreeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lstStatus)
        Me.Controls.Add(Me.Tree)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "QManager"
        Me.Size = New System.Drawing.Size(909, 519)
        AddHandler Me.Paint, AddressOf Me.ProcessTreeForm_Paint
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.Tree, 0)
        Me.Controls.SetChildIndex(Me.lstStatus, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        CType(Me.Tree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer = Nothing
End Class
