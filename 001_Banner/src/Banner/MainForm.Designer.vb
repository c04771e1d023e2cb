Imports B
Imports __n5feceb66ffc86f38d952786c

Namespace Banner
    Partial Class MainForm
        Inherits BannerFormBase

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso (Not components Is Nothing) Then
                components.Dispose()
            End If
            Call MyBase.Dispose(disposing)
        End Sub

        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
            Me.panelRightContainer = New System.Windows.Forms.Panel
            Me.pic = New System.Windows.Forms.PictureBox
            Me.panelMenu = New TitleBar
            Me.lbOptions = New SideBar
            Me.sideMenuContainer = New ViewContainer
            Me.panelLower.SuspendLayout()
            CType(Me.notifications, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.statusLabel, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.progressLabel, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.percentageLabel, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'notifications
            '
            Me.notifications.Size = New System.Drawing.Size(742, 18)
            Me.notifications.Text = Global.My.Resources.MainForm_95
            '
            'panelLower
            '
            Me.panelLower.Controls.Add(Me.pic)
            Me.panelLower.Controls.Add(Me.panelMenu)
            Me.panelLower.Controls.Add(Me.lbOptions)
            Me.panelLower.Controls.Add(Me.sideMenuContainer)
            Me.panelLower.Controls.Add(Me.panelRightContainer)
            Me.panelLower.Size = New System.Drawing.Size(746, 439)
            '
            'progressLabel
            '
            Me.progressLabel.Location = New System.Drawing.Point(0, 197)
            Me.progressLabel.Size = New System.Drawing.Size(512, 5)
            '
            'statusLabel
            '
            Me.statusLabel.Size = New System.Drawing.Size(5, 180)
            '
            'percentageLabel
            '
            Me.percentageLabel.Location = New System.Drawing.Point(507, 18)
            Me.percentageLabel.Size = New System.Drawing.Size(5, 180)
            '
            'panelRightContainer
            '
            Me.panelRightContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.panelRightContainer.Location = New System.Drawing.Point(211, 20)
            Me.panelRightContainer.Name = Global.My.Resources.MainForm_1105
            Me.panelRightContainer.Size = New System.Drawing.Size(531, 416)
            Me.panelRightContainer.TabIndex = 3
            '
            'pic
            '
            Me.pic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.pic.BackColor = System.Drawing.Color.Transparent
            Me.pic.Cursor = System.Windows.Forms.Cursors.SizeNWSE
            Me.pic.Location = New System.Drawing.Point(730, 423)
            Me.pic.Name = Global.My.Resources.MainForm_1316
            Me.pic.Size = New System.Drawing.Size(13, 13)
            Me.pic.TabIndex = 0
            Me.pic.TabStop = False
            '
            'panelMenu
            '
            Me.panelMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.panelMenu.FancyBorders = True
            Me.panelMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
            Me.panelMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.panelMenu.PanelBackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(131, Byte), Integer))
            Me.panelMenu.BorderWidth = 18
            Me.panelMenu.PanelHighlightColor = System.Drawing.Color.LightSteelBlue
            Me.panelMenu.HeaderText = Global.My.Resources.MainForm_198
            Me.panelMenu.PanelCollapseColor = System.Drawing.Color.White
            Me.panelMenu.PanelExpandColor = System.Drawing.Color.Black
            Me.panelMenu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
            Me.panelMenu.ShowCollapseButton = False
            Me.panelMenu.ShowCopyrightLabel = False
            Me.panelMenu.ShowExpandButton = False
            Me.panelMenu.ShowMenuCopyright = False
            Me.panelMenu.ShowOptionButtons = False
            Me.panelMenu.Location = New System.Drawing.Point(2, 328)
            Me.panelMenu.Margin = New System.Windows.Forms.Padding(5)
            Me.panelMenu.Name = Global.My.Resources.MainForm_274
            Me.panelMenu.ShadeRatio = 0.2R
            Me.panelMenu.Size = New System.Drawing.Size(207, 106)
            Me.panelMenu.FancyPanelOffset = 15
            Me.panelMenu.TabIndex = 5
            '
            'lbOptions
            '
            Me.lbOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.lbOptions.BackColor = System.Drawing.Color.Transparent
            Me.lbOptions.ForeColor = System.Drawing.Color.White
            Me.lbOptions.Location = New System.Drawing.Point(9, 306)
            Me.lbOptions.Margin = New System.Windows.Forms.Padding(4)
            Me.lbOptions.Name = Global.My.Resources.MainForm_420
            Me.lbOptions.Size = New System.Drawing.Size(191, 16)
            Me.lbOptions.TabIndex = 4
            '
            'sideMenuContainer
            '
            Me.sideMenuContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.sideMenuContainer.AutoCollapse = False
            Me.sideMenuContainer.BackColor = System.Drawing.Color.Transparent
            Me.sideMenuContainer.HeaderText = Global.My.Resources.SideMenuHeaderText
            Me.sideMenuContainer.ShowHeader = False
            Me.sideMenuContainer.Location = New System.Drawing.Point(1, 20)
            Me.sideMenuContainer.Name = Global.My.Resources.MainForm_46
            Me.sideMenuContainer.Size = New System.Drawing.Size(208, 302)
            Me.sideMenuContainer.TabIndex = 0
            '
            'MainForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.SlateBlue
            Me.ClientSize = New System.Drawing.Size(746, 439)
            Me.DoubleBuffered = True
            Me.Icon = CType(resources.GetObject(Global.My.Resources.MainForm_4), System.Drawing.Icon)
            Me.MaximizeBox = False
            Me.Name = Global.My.Resources.MainForm_1293
            Me.Text = Global.My.Resources.MainForm_95
            Me.panelLower.ResumeLayout(False)
            CType(Me.notifications, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.statusLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.progressLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.percentageLabel, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

        Private components As System.ComponentModel.IContainer
        Private sideMenuContainer As ViewContainer
        Private panelRightContainer As System.Windows.Forms.Panel
        Private lbOptions As SideBar
        Private panelMenu As TitleBar
        Private pic As System.Windows.Forms.PictureBox

    End Class
End Namespace
