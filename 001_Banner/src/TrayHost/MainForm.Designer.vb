Namespace TrayHost
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Private treeView As ViewNode
    Private mainPanel As System.Windows.Forms.Panel
    Private contentHost As ContentHost
    Private statusView As StatusView
    Private logoBox As System.Windows.Forms.PictureBox

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.logoBox = New System.Windows.Forms.PictureBox()
        Me.statusView = New StatusView()
        Me.contentHost = New ContentHost()
        Me.treeView = New ViewNode()
        Me.basePanel.SuspendLayout()
        CType(Me.closeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secondGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.thirdGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.logoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'titleBar
        '
        Me.titleBar.Size = New System.Drawing.Size(742, 18)
        '
        'titleLabel
        '
        Me.titleLabel.Text = "NorlaRia"
        '
        'basePanel
        '
        Me.basePanel.Controls.Add(Me.logoBox)
        Me.basePanel.Controls.Add(Me.statusView)
        Me.basePanel.Controls.Add(Me.contentHost)
        Me.basePanel.Controls.Add(Me.treeView)
        Me.basePanel.Controls.Add(Me.mainPanel)
        Me.basePanel.Size = New System.Drawing.Size(746, 439)
        '
        'footerPanel
        '
        Me.footerPanel.Location = New System.Drawing.Point(0, 197)
        Me.footerPanel.Size = New System.Drawing.Size(512, 5)
        '
        'leftPanel
        '
        Me.leftPanel.Size = New System.Drawing.Size(5, 180)
        '
        'rightPanel
        '
        Me.rightPanel.Location = New System.Drawing.Point(507, 18)
        Me.rightPanel.Size = New System.Drawing.Size(5, 180)
        '
        'mainPanel
        '
        Me.mainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mainPanel.Location = New System.Drawing.Point(211, 20)
        Me.mainPanel.Name = "actionContainer"
        Me.mainPanel.Size = New System.Drawing.Size(531, 416)
        Me.mainPanel.TabIndex = 3
        '
        'logoBox
        '
        Me.logoBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.logoBox.BackColor = System.Drawing.Color.Transparent
        Me.logoBox.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.logoBox.Location = New System.Drawing.Point(730, 423)
        Me.logoBox.Name = "barContainer"
        Me.logoBox.Size = New System.Drawing.Size(13, 13)
        Me.logoBox.TabIndex = 0
        Me.logoBox.TabStop = False
        '
        'statusView
        '
        Me.statusView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.statusView.AnimationEnabled = True
        Me.statusView.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.statusView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.statusView.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.statusView.CaptionFontSize = 18
        Me.statusView.CaptionLineColor = System.Drawing.Color.LightSteelBlue
        Me.statusView.CaptionText = ""
        Me.statusView.ContentBackColor = System.Drawing.Color.White
        Me.statusView.ContentShadowColor = System.Drawing.Color.Black
        Me.statusView.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.statusView.HeaderVisible = False
        Me.statusView.IconVisible = False
        Me.statusView.InfoVisible = False
        Me.statusView.LinkVisible = False
        Me.statusView.LoadingVisible = False
        Me.statusView.Location = New System.Drawing.Point(2, 328)
        Me.statusView.Margin = New System.Windows.Forms.Padding(5)
        Me.statusView.Name = "treeContainer"
        Me.statusView.Opacity = 0.2R
        Me.statusView.Size = New System.Drawing.Size(207, 106)
        Me.statusView.Spacing = 15
        Me.statusView.TabIndex = 5
        '
        'contentHost
        '
        Me.contentHost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.contentHost.BackColor = System.Drawing.Color.Transparent
        Me.contentHost.ForeColor = System.Drawing.Color.White
        Me.contentHost.Location = New System.Drawing.Point(9, 306)
        Me.contentHost.Margin = New System.Windows.Forms.Padding(4)
        Me.contentHost.Name = "progressIndicator"
        Me.contentHost.Size = New System.Drawing.Size(191, 16)
        Me.contentHost.TabIndex = 4
        '
        'treeView
        '
        Me.treeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.treeView.AutoExpand = False
        Me.treeView.BackColor = System.Drawing.Color.Transparent
        Me.treeView.HeaderText = ""
        Me.treeView.HeaderVisible = False
        Me.treeView.Location = New System.Drawing.Point(1, 20)
        Me.treeView.Name = "statusIndicator"
        Me.treeView.Size = New System.Drawing.Size(208, 302)
        Me.treeView.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateBlue
        Me.ClientSize = New System.Drawing.Size(746, 439)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "NorlaRia"
        Me.basePanel.ResumeLayout(False)
        CType(Me.closeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secondGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.thirdGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.logoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
