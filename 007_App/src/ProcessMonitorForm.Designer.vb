Partial Class ProcessMonitorForm
    Inherits System.Windows.Forms.Form

    Private btnClose As DevExpress.XtraEditors.SimpleButton
    Private btnUnload As DevExpress.XtraEditors.SimpleButton
    Private btnOpenFolder As DevExpress.XtraEditors.SimpleButton
    Private btnCheck As DevExpress.XtraEditors.SimpleButton
    Private cmbProcess As System.Windows.Forms.ComboBox
    Private mnuCheck As System.Windows.Forms.ContextMenuStrip
    Private mnuModules As System.Windows.Forms.ContextMenuStrip
    Private colModuleCompany As System.Windows.Forms.ColumnHeader
    Private colVersionValue As System.Windows.Forms.ColumnHeader
    Private colThreadId As System.Windows.Forms.ColumnHeader
    Private colThreadStart As System.Windows.Forms.ColumnHeader
    Private colThreadAddress As System.Windows.Forms.ColumnHeader
    Private colThreadState As System.Windows.Forms.ColumnHeader
    Private colInfoName As System.Windows.Forms.ColumnHeader
    Private colModuleStatus As System.Windows.Forms.ColumnHeader
    Private colModuleName As System.Windows.Forms.ColumnHeader
    Private colModulePath As System.Windows.Forms.ColumnHeader
    Private colInfoValue As System.Windows.Forms.ColumnHeader
    Private colVersionName As System.Windows.Forms.ColumnHeader
    Private components As System.ComponentModel.IContainer
    Private lookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private grpProcess As System.Windows.Forms.GroupBox
    Private lblModuleCount As System.Windows.Forms.Label
    Private lvVersion As System.Windows.Forms.ListView
    Private lvModules As System.Windows.Forms.ListView
    Private lvInfo As System.Windows.Forms.ListView
    Private lvThreads As System.Windows.Forms.ListView
    Private mnuModulesCheckAll As System.Windows.Forms.ToolStripMenuItem
    Private mnuModulesCheckSelected As System.Windows.Forms.ToolStripMenuItem
    Private pnlMain As System.Windows.Forms.Panel
    Private picProcessIcon As System.Windows.Forms.PictureBox
    Private tabMain As DevExpress.XtraTab.XtraTabControl
    Private tmrLoad As System.Windows.Forms.Timer
    Private sepMenu1 As System.Windows.Forms.ToolStripSeparator
    Private sepMenu2 As System.Windows.Forms.ToolStripSeparator
    Private sepMenu3 As System.Windows.Forms.ToolStripSeparator
    Private pageVersion As DevExpress.XtraTab.XtraTabPage
    Private pageModules As DevExpress.XtraTab.XtraTabPage
    Private pageInfo As DevExpress.XtraTab.XtraTabPage
    Private pageThreads As DevExpress.XtraTab.XtraTabPage
    Private mnuUnload As System.Windows.Forms.ToolStripMenuItem
    Private mnuOpenFolder As System.Windows.Forms.ToolStripMenuItem
    Private mnuCheckAll As System.Windows.Forms.ToolStripMenuItem
    Private mnuCheckSelected As System.Windows.Forms.ToolStripMenuItem

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Const l_len As Short = 11
        Me.components = New System.ComponentModel.Container
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.btnOpenFolder = New DevExpress.XtraEditors.SimpleButton
        Me.btnUnload = New DevExpress.XtraEditors.SimpleButton
        Me.btnCheck = New DevExpress.XtraEditors.SimpleButton
        Me.lblModuleCount = New System.Windows.Forms.Label
        Me.grpProcess = New System.Windows.Forms.GroupBox
        Me.cmbProcess = New System.Windows.Forms.ComboBox
        Me.picProcessIcon = New System.Windows.Forms.PictureBox
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl
        Me.pageInfo = New DevExpress.XtraTab.XtraTabPage
        Me.lvInfo = New System.Windows.Forms.ListView
        Me.colInfoName = New System.Windows.Forms.ColumnHeader
        Me.colInfoValue = New System.Windows.Forms.ColumnHeader
        Me.pageVersion = New DevExpress.XtraTab.XtraTabPage
        Me.lvVersion = New System.Windows.Forms.ListView
        Me.colVersionName = New System.Windows.Forms.ColumnHeader
        Me.colVersionValue = New System.Windows.Forms.ColumnHeader
        Me.pageThreads = New DevExpress.XtraTab.XtraTabPage
        Me.lvThreads = New System.Windows.Forms.ListView
        Me.colThreadId = New System.Windows.Forms.ColumnHeader
        Me.colThreadStart = New System.Windows.Forms.ColumnHeader
        Me.colThreadAddress = New System.Windows.Forms.ColumnHeader
        Me.colThreadState = New System.Windows.Forms.ColumnHeader
        Me.pageModules = New DevExpress.XtraTab.XtraTabPage
        Me.lvModules = New System.Windows.Forms.ListView
        Me.colModuleName = New System.Windows.Forms.ColumnHeader
        Me.colModulePath = New System.Windows.Forms.ColumnHeader
        Me.colModuleCompany = New System.Windows.Forms.ColumnHeader
        Me.colModuleStatus = New System.Windows.Forms.ColumnHeader
        Me.mnuModules = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModulesCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuModulesCheckSelected = New System.Windows.Forms.ToolStripMenuItem
        Me.sepMenu1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuUnload = New System.Windows.Forms.ToolStripMenuItem
        Me.sepMenu2 = New System.Windows.Forms.ToolStripSeparator
        Me.sepMenu3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOpenFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheck = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckSelected = New System.Windows.Forms.ToolStripMenuItem
        Me.lookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.grpProcess.SuspendLayout()
        CType(Me.picProcessIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.pageInfo.SuspendLayout()
        Me.pageVersion.SuspendLayout()
        Me.pageThreads.SuspendLayout()
        Me.pageModules.SuspendLayout()
        Me.mnuCheck.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 10
        AddHandler Me.tmrLoad.Tick, AddressOf LoadTimer_Tick
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnOpenFolder)
        Me.pnlMain.Controls.Add(Me.btnUnload)
        Me.pnlMain.Controls.Add(Me.btnCheck)
        Me.pnlMain.Controls.Add(Me.lblModuleCount)
        Me.pnlMain.Controls.Add(Me.grpProcess)
        Me.pnlMain.Controls.Add(Me.btnClose)
        Me.pnlMain.Controls.Add(Me.tabMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = Decode("panel1", l_len)
        Me.pnlMain.Size = New System.Drawing.Size(753, 569)
        Me.pnlMain.TabIndex = 0
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Enabled = False
        Me.btnOpenFolder.Location = New System.Drawing.Point(495, 535)
        Me.btnOpenFolder.Name = Decode("simpleButton3", l_len)
        Me.btnOpenFolder.Size = New System.Drawing.Size(124, 28)
        Me.btnOpenFolder.TabIndex = 36
        Me.btnOpenFolder.Text = Decode("   ", l_len)
        AddHandler Me.btnOpenFolder.Click, AddressOf OpenFolderButton_Click
        '
        'btnUnload
        '
        Me.btnUnload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUnload.Enabled = False
        Me.btnUnload.Location = New System.Drawing.Point(235, 535)
        Me.btnUnload.Name = Decode("simpleButton4", l_len)
        Me.btnUnload.Size = New System.Drawing.Size(124, 28)
        Me.btnUnload.TabIndex = 35
        Me.btnUnload.Text = Decode("  ", l_len)
        Me.btnUnload.Visible = False
        AddHandler Me.btnUnload.Click, AddressOf UnloadButton_Click
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCheck.Location = New System.Drawing.Point(365, 535)
        Me.btnCheck.Name = Decode("simpleButton1", l_len)
        Me.btnCheck.Size = New System.Drawing.Size(124, 28)
        Me.btnCheck.TabIndex = 34
        Me.btnCheck.Text = Decode("", l_len)
        AddHandler Me.btnCheck.Click, AddressOf CheckButton_Click
        AddHandler Me.btnCheck.MouseClick, AddressOf CheckButton_MouseClick
        '
        'lblModuleCount
        '
        Me.lblModuleCount.AutoSize = True
        Me.lblModuleCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblModuleCount.Location = New System.Drawing.Point(13, 535)
        Me.lblModuleCount.Name = Decode("label5", l_len)
        Me.lblModuleCount.Size = New System.Drawing.Size(0, 13)
        Me.lblModuleCount.TabIndex = 29
        Me.lblModuleCount.Visible = False
        '
        'grpProcess
        '
        Me.grpProcess.BackColor = System.Drawing.Color.Transparent
        Me.grpProcess.Controls.Add(Me.cmbProcess)
        Me.grpProcess.Controls.Add(Me.picProcessIcon)
        Me.grpProcess.Location = New System.Drawing.Point(16, 6)
        Me.grpProcess.Name = Decode("groupBox2", l_len)
        Me.grpProcess.Size = New System.Drawing.Size(730, 60)
        Me.grpProcess.TabIndex = 23
        Me.grpProcess.TabStop = False
        Me.grpProcess.Text = Decode("  ", l_len)
        '
        'cmbProcess
        '
        Me.cmbProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProcess.Location = New System.Drawing.Point(44, 19)
        Me.cmbProcess.Name = Decode("comboBox2", l_len)
        Me.cmbProcess.Size = New System.Drawing.Size(272, 21)
        Me.cmbProcess.TabIndex = 23
        AddHandler Me.cmbProcess.SelectedIndexChanged, AddressOf ProcessCombo_SelectedIndexChanged
        '
        'picProcessIcon
        '
        Me.picProcessIcon.Location = New System.Drawing.Point(6, 19)
        Me.picProcessIcon.Name = Decode("pictureBox1", l_len)
        Me.picProcessIcon.Size = New System.Drawing.Size(32, 31)
        Me.picProcessIcon.TabIndex = 22
        Me.picProcessIcon.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(625, 535)
        Me.btnClose.Name = Decode("simpleButton2", l_len)
        Me.btnClose.Size = New System.Drawing.Size(124, 28)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = Decode("", l_len)
        AddHandler Me.btnClose.Click, AddressOf CloseButton_Click
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Location = New System.Drawing.Point(13, 72)
        Me.tabMain.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabMain.Name = Decode("tabControl1", l_len)
        Me.tabMain.SelectedTabPage = Me.pageInfo
        Me.tabMain.Size = New System.Drawing.Size(737, 457)
        Me.tabMain.TabIndex = 21
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.pageInfo, Me.pageVersion, Me.pageThreads, Me.pageModules})
        AddHandler Me.tabMain.SelectedPageChanged, AddressOf TabControl_SelectedPageChanged
        '
        'pageInfo
        '
        Me.pageInfo.Controls.Add(Me.lvInfo)
        Me.pageInfo.Name = Decode("page1", l_len)
        Me.pageInfo.Size = New System.Drawing.Size(729, 429)
        Me.pageInfo.Text = Decode("", l_len)
        '
        'lvInfo
        '
        Me.lvInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colInfoName, Me.colInfoValue})
        Me.lvInfo.FullRowSelect = True
        Me.lvInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvInfo.Location = New System.Drawing.Point(0, 0)
        Me.lvInfo.Name = Decode("listView6", l_len)
        Me.lvInfo.Size = New System.Drawing.Size(733, 427)
        Me.lvInfo.TabIndex = 13
        Me.lvInfo.UseCompatibleStateImageBehavior = False
        Me.lvInfo.View = System.Windows.Forms.View.Details
        '
        'colInfoName
        '
        Me.colInfoName.Text = Decode("", l_len)
        Me.colInfoName.Width = 178
        '
        'colInfoValue
        '
        Me.colInfoValue.Text = Decode("", l_len)
        Me.colInfoValue.Width = 288
        '
        'pageVersion
        '
        Me.pageVersion.Controls.Add(Me.lvVersion)
        Me.pageVersion.Name = Decode("page2", l_len)
        Me.pageVersion.Size = New System.Drawing.Size(728, 427)
        Me.pageVersion.Text = Decode("", l_len)
        '
        'lvVersion
        '
        Me.lvVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvVersion.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colVersionName, Me.colVersionValue})
        Me.lvVersion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvVersion.FullRowSelect = True
        Me.lvVersion.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvVersion.Location = New System.Drawing.Point(0, 0)
        Me.lvVersion.Name = Decode("listView4", l_len)
        Me.lvVersion.Size = New System.Drawing.Size(728, 427)
        Me.lvVersion.TabIndex = 4
        Me.lvVersion.UseCompatibleStateImageBehavior = False
        Me.lvVersion.View = System.Windows.Forms.View.Details
        '
        'colVersionName
        '
        Me.colVersionName.Text = Decode("", l_len)
        Me.colVersionName.Width = 130
        '
        'colVersionValue
        '
        Me.colVersionValue.Text = Decode("", l_len)
        Me.colVersionValue.Width = 333
        '
        'pageThreads
        '
        Me.pageThreads.Controls.Add(Me.lvThreads)
        Me.pageThreads.Name = Decode("page4", l_len)
        Me.pageThreads.Size = New System.Drawing.Size(728, 427)
        Me.pageThreads.Text = Decode(" ", l_len)
        '
        'lvThreads
        '
        Me.lvThreads.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvThreads.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colThreadId, Me.colThreadStart, Me.colThreadAddress, Me.colThreadState})
        Me.lvThreads.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvThreads.FullRowSelect = True
        Me.lvThreads.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvThreads.HideSelection = False
        Me.lvThreads.Location = New System.Drawing.Point(0, 0)
        Me.lvThreads.Name = Decode("listView2", l_len)
        Me.lvThreads.Size = New System.Drawing.Size(728, 427)
        Me.lvThreads.TabIndex = 11
        Me.lvThreads.UseCompatibleStateImageBehavior = False
        Me.lvThreads.View = System.Windows.Forms.View.Details
        '
        'colThreadId
        '
        Me.colThreadId.Text = Decode("", l_len)
        Me.colThreadId.Width = 113
        '
        'colThreadStart
        '
        Me.colThreadStart.Text = Decode("Пау", l_len)
        Me.colThreadStart.Width = 200
        '
        'colThreadAddress
        '
        Me.colThreadAddress.Text = Decode("", l_len)
        Me.colThreadAddress.Width = 200
        '
        'colThreadState
        '
        Me.colThreadState.Text = Decode("", l_len)
        '
        'pageModules
        '
        Me.pageModules.Controls.Add(Me.lvModules)
        Me.pageModules.Name = Decode("page3", l_len)
        Me.pageModules.Size = New System.Drawing.Size(728, 427)
        Me.pageModules.Text = Decode(" ", l_len)
        '
        'lvModules
        '
        Me.lvModules.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvModules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colModuleName, Me.colModulePath, Me.colModuleCompany, Me.colModuleStatus})
        Me.lvModules.ContextMenuStrip = Me.mnuModules
        Me.lvModules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvModules.Font = New System.Drawing.Font(Decode("Microsoft Sans Serif", l_len), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvModules.FullRowSelect = True
        Me.lvModules.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvModules.HideSelection = False
        Me.lvModules.Location = New System.Drawing.Point(0, 0)
        Me.lvModules.Name = Decode("listView8", l_len)
        Me.lvModules.Size = New System.Drawing.Size(728, 427)
        Me.lvModules.TabIndex = 9
        Me.lvModules.UseCompatibleStateImageBehavior = False
        Me.lvModules.View = System.Windows.Forms.View.Details
        AddHandler Me.lvModules.SelectedIndexChanged, AddressOf ModulesList_SelectedIndexChanged
        AddHandler Me.lvModules.ColumnClick, AddressOf ModulesList_ColumnClick
        '
        'colModuleName
        '
        Me.colModuleName.Text = Decode("", l_len)
        Me.colModuleName.Width = 126
        '
        'colModulePath
        '
        Me.colModulePath.Text = Decode("", l_len)
        Me.colModulePath.Width = 280
        '
        'colModuleCompany
        '
        Me.colModuleCompany.Text = Decode("Ѷ", l_len)
        Me.colModuleCompany.Width = 150
        '
        'colModuleStatus
        '
        Me.colModuleStatus.Text = Decode("", l_len)
        Me.colModuleStatus.Width = 120
        '
        'mnuModules
        '
        Me.mnuModules.Name = Decode("contextMenuStrip2", l_len)
        Me.mnuModules.Size = New System.Drawing.Size(61, 4)
        '
        'mnuModulesCheckAll
        '
        Me.mnuModulesCheckAll.Name = Decode("refreshToolStripMenuItem1", l_len)
        Me.mnuModulesCheckAll.Size = New System.Drawing.Size(152, 22)
        Me.mnuModulesCheckAll.Text = Decode("", l_len)
        AddHandler Me.mnuModulesCheckAll.Click, AddressOf ModulesCheckAllMenu_Click
        '
        'mnuModulesCheckSelected
        '
        Me.mnuModulesCheckSelected.Name = Decode("refreshToolStripMenuItem2", l_len)
        Me.mnuModulesCheckSelected.Size = New System.Drawing.Size(152, 22)
        Me.mnuModulesCheckSelected.Text = Decode("", l_len)
        AddHandler Me.mnuModulesCheckSelected.Click, AddressOf ModulesCheckSelectedMenu_Click
        '
        'sepMenu1
        '
        Me.sepMenu1.Name = Decode("toolStripSeparator1", l_len)
        Me.sepMenu1.Size = New System.Drawing.Size(159, 6)
        '
        'mnuUnload
        '
        Me.mnuUnload.Name = Decode("toolStripMenuItem1", l_len)
        Me.mnuUnload.Size = New System.Drawing.Size(162, 22)
        Me.mnuUnload.Text = Decode(" ", l_len)
        AddHandler Me.mnuUnload.Click, AddressOf UnloadMenu_Click
        '
        'sepMenu2
        '
        Me.sepMenu2.Name = Decode("toolStripSeparator3", l_len)
        Me.sepMenu2.Size = New System.Drawing.Size(159, 6)
        '
        'sepMenu3
        '
        Me.sepMenu3.Name = Decode("toolStripSeparator2", l_len)
        Me.sepMenu3.Size = New System.Drawing.Size(159, 6)
        '
        'mnuOpenFolder
        '
        Me.mnuOpenFolder.Name = Decode("toolStripMenuItem2", l_len)
        Me.mnuOpenFolder.Size = New System.Drawing.Size(162, 22)
        Me.mnuOpenFolder.Text = Decode(".net", l_len)
        AddHandler Me.mnuOpenFolder.Click, AddressOf OpenFolderMenu_Click
        '
        'mnuCheck
        '
        Me.mnuCheck.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckAll, Me.mnuCheckSelected})
        Me.mnuCheck.Name = Decode("contextMenuStrip1", l_len)
        Me.mnuCheck.Size = New System.Drawing.Size(133, 48)
        '
        'mnuCheckAll
        '
        Me.mnuCheckAll.Name = Decode("refreshToolStripMenuItem3", l_len)
        Me.mnuCheckAll.Size = New System.Drawing.Size(132, 22)
        Me.mnuCheckAll.Text = Decode("", l_len)
        AddHandler Me.mnuCheckAll.Click, AddressOf CheckAllMenu_Click
        '
        'mnuCheckSelected
        '
        Me.mnuCheckSelected.Name = Decode("refreshToolStripMenuItem4", l_len)
        Me.mnuCheckSelected.Size = New System.Drawing.Size(132, 22)
        Me.mnuCheckSelected.Text = Decode("", l_len)
        AddHandler Me.mnuCheckSelected.Click, AddressOf CheckSelectedMenu_Click
        '
        'lookAndFeel
        '
        Me.lookAndFeel.LookAndFeel.UseWindowsXPTheme = True
        '
        'ProcessMonitorForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(753, 569)
        Me.Controls.Add(Me.pnlMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = Decode("GUI", l_len)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Decode(" ", l_len)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.grpProcess.ResumeLayout(False)
        CType(Me.picProcessIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.pageInfo.ResumeLayout(False)
        Me.pageVersion.ResumeLayout(False)
        Me.pageThreads.ResumeLayout(False)
        Me.pageModules.ResumeLayout(False)
        Me.mnuCheck.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
