Partial Class SettingsPage
    Inherits ItemPanelBase(Of RegistryRemovalItem)


    Private Sub InitializeComponent()
        Me.grPicture = New RadarControl()
        Me.btPage1 = New SettingCheckBox()
        Me.lbPage1 = New System.Windows.Forms.Label()
        Me.btPage2 = New SettingCheckBox()
        Me.btPage3 = New SettingCheckBox()
        Me.btPage4 = New SettingCheckBox()
        Me.btPage5 = New SettingCheckBox()
        Me.btPage6 = New SettingCheckBox()
        Me.btPage7 = New SettingCheckBox()
        Me.lbPage11 = New IconLinkLabel()
        Me.lbPage21 = New IconLinkLabel()
        Me.lbPage31 = New IconLinkLabel()
        Me.lbPage41 = New IconLinkLabel()
        Me.lbPage51 = New IconLinkLabel()
        Me.lbPage61 = New IconLinkLabel()
        Me.lbPage71 = New IconLinkLabel()
        Me.lbPage10 = New IconLinkLabel()
        Me.lbPage20 = New IconLinkLabel()
        Me.lbPage30 = New System.Windows.Forms.Label()
        Me.lbPage40 = New System.Windows.Forms.Label()
        Me.lbPage50 = New System.Windows.Forms.Label()
        Me.lbPage60 = New System.Windows.Forms.Label()
        Me.lbPage70 = New System.Windows.Forms.Label()
        Me.lb71 = New System.Windows.Forms.Label()
        Me.lb7 = New System.Windows.Forms.Label()
        Me.lb6 = New IconLinkLabel()
        Me.lb5 = New IconLinkLabel()
        Me.lb4 = New IconLinkLabel()
        Me.lb3 = New IconLinkLabel()
        Me.lb2 = New IconLinkLabel()
        Me.lb1 = New IconLinkLabel()
        Me.lbPage40_1 = New IconLinkLabel()
        Me.btAnalyze = New SettingCheckBox()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(530, 18)
        Me._headerLabel.Text = ""
        '
        'grPicture
        '
        Me.grPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grPicture.BackColor = System.Drawing.Color.Transparent
        Me.grPicture.SetRunning = False
        Me.grPicture.Location = New System.Drawing.Point(445, 20)
        Me.grPicture.Name = ""
        Me.grPicture.Size = New System.Drawing.Size(80, 80)
        Me.grPicture.TabIndex = 6
        '
        'btPage1
        '
        Me.btPage1.AutoSize = True
        Me.btPage1.BackColor = System.Drawing.Color.Transparent
        Me.btPage1.Checked = True
        Me.btPage1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage1.IsLoading = False
        Me.btPage1.Location = New System.Drawing.Point(28, 81)
        Me.btPage1.Name = ""
        Me.btPage1.Size = New System.Drawing.Size(173, 17)
        Me.btPage1.TabIndex = 7
        Me.btPage1.Text = ""
        Me.btPage1.Setting = Nothing
        Me.btPage1.UseVisualStyleBackColor = False
        '
        'lbPage1
        '
        Me.lbPage1.AutoSize = True
        Me.lbPage1.BackColor = System.Drawing.Color.Transparent
        Me.lbPage1.Location = New System.Drawing.Point(15, 65)
        Me.lbPage1.Name = ""
        Me.lbPage1.Size = New System.Drawing.Size(93, 13)
        Me.lbPage1.TabIndex = 8
        Me.lbPage1.Text = ""
        '
        'btPage2
        '
        Me.btPage2.AutoSize = True
        Me.btPage2.BackColor = System.Drawing.Color.Transparent
        Me.btPage2.Checked = True
        Me.btPage2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage2.IsLoading = False
        Me.btPage2.Location = New System.Drawing.Point(28, 117)
        Me.btPage2.Name = ""
        Me.btPage2.Size = New System.Drawing.Size(163, 17)
        Me.btPage2.TabIndex = 9
        Me.btPage2.Text = ""
        Me.btPage2.Setting = Nothing
        Me.btPage2.UseVisualStyleBackColor = False
        '
        'btPage3
        '
        Me.btPage3.AutoSize = True
        Me.btPage3.BackColor = System.Drawing.Color.Transparent
        Me.btPage3.Checked = True
        Me.btPage3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage3.IsLoading = False
        Me.btPage3.Location = New System.Drawing.Point(28, 153)
        Me.btPage3.Name = ""
        Me.btPage3.Size = New System.Drawing.Size(141, 17)
        Me.btPage3.TabIndex = 11
        Me.btPage3.Text = ""
        Me.btPage3.Setting = Nothing
        Me.btPage3.UseVisualStyleBackColor = False
        '
        'btPage4
        '
        Me.btPage4.AutoSize = True
        Me.btPage4.BackColor = System.Drawing.Color.Transparent
        Me.btPage4.Checked = True
        Me.btPage4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage4.IsLoading = False
        Me.btPage4.Location = New System.Drawing.Point(28, 189)
        Me.btPage4.Name = ""
        Me.btPage4.Size = New System.Drawing.Size(153, 17)
        Me.btPage4.TabIndex = 12
        Me.btPage4.Text = ""
        Me.btPage4.Setting = Nothing
        Me.btPage4.UseVisualStyleBackColor = False
        '
        'btPage5
        '
        Me.btPage5.AutoSize = True
        Me.btPage5.BackColor = System.Drawing.Color.Transparent
        Me.btPage5.Checked = True
        Me.btPage5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage5.IsLoading = False
        Me.btPage5.Location = New System.Drawing.Point(28, 225)
        Me.btPage5.Name = ""
        Me.btPage5.Size = New System.Drawing.Size(163, 17)
        Me.btPage5.TabIndex = 13
        Me.btPage5.Text = ""
        Me.btPage5.Setting = Nothing
        Me.btPage5.UseVisualStyleBackColor = False
        '
        'btPage6
        '
        Me.btPage6.AutoSize = True
        Me.btPage6.BackColor = System.Drawing.Color.Transparent
        Me.btPage6.Checked = True
        Me.btPage6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage6.IsLoading = False
        Me.btPage6.Location = New System.Drawing.Point(28, 261)
        Me.btPage6.Name = ""
        Me.btPage6.Size = New System.Drawing.Size(65, 17)
        Me.btPage6.TabIndex = 14
        Me.btPage6.Text = ""
        Me.btPage6.Setting = Nothing
        Me.btPage6.UseVisualStyleBackColor = False
        '
        'btPage7
        '
        Me.btPage7.AutoSize = True
        Me.btPage7.BackColor = System.Drawing.Color.Transparent
        Me.btPage7.Checked = True
        Me.btPage7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.btPage7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPage7.IsLoading = False
        Me.btPage7.Location = New System.Drawing.Point(28, 297)
        Me.btPage7.Name = ""
        Me.btPage7.Size = New System.Drawing.Size(66, 17)
        Me.btPage7.TabIndex = 15
        Me.btPage7.Text = ""
        Me.btPage7.Setting = Nothing
        Me.btPage7.UseVisualStyleBackColor = False
        '
        'lbPage11
        '
        Me.lbPage11.AutoSize = True
        Me.lbPage11.BackColor = System.Drawing.Color.Transparent
        Me.lbPage11.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage11.Location = New System.Drawing.Point(15, 30)
        Me.lbPage11.Name = ""
        Me.lbPage11.Size = New System.Drawing.Size(57, 13)
        Me.lbPage11.TabIndex = 16
        Me.lbPage11.TabStop = True
        Me.lbPage11.Text = ""
        Me.lbPage11.LinkAction = Nothing
        '
        'lbPage21
        '
        Me.lbPage21.BackColor = System.Drawing.Color.Transparent
        Me.lbPage21.Enabled = False
        Me.lbPage21.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage21.Location = New System.Drawing.Point(247, 83)
        Me.lbPage21.Name = ""
        Me.lbPage21.Size = New System.Drawing.Size(102, 13)
        Me.lbPage21.TabIndex = 17
        Me.lbPage21.TabStop = True
        Me.lbPage21.Text = ""
        Me.lbPage21.LinkAction = Nothing
        '
        'lbPage31
        '
        Me.lbPage31.BackColor = System.Drawing.Color.Transparent
        Me.lbPage31.Enabled = False
        Me.lbPage31.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage31.Location = New System.Drawing.Point(247, 119)
        Me.lbPage31.Name = ""
        Me.lbPage31.Size = New System.Drawing.Size(102, 13)
        Me.lbPage31.TabIndex = 18
        Me.lbPage31.TabStop = True
        Me.lbPage31.Text = ""
        Me.lbPage31.LinkAction = Nothing
        '
        'lbPage41
        '
        Me.lbPage41.BackColor = System.Drawing.Color.Transparent
        Me.lbPage41.Enabled = False
        Me.lbPage41.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage41.Location = New System.Drawing.Point(247, 157)
        Me.lbPage41.Name = ""
        Me.lbPage41.Size = New System.Drawing.Size(102, 13)
        Me.lbPage41.TabIndex = 20
        Me.lbPage41.TabStop = True
        Me.lbPage41.Text = ""
        Me.lbPage41.LinkAction = Nothing
        '
        'lbPage51
        '
        Me.lbPage51.BackColor = System.Drawing.Color.Transparent
        Me.lbPage51.Enabled = False
        Me.lbPage51.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage51.Location = New System.Drawing.Point(247, 193)
        Me.lbPage51.Name = ""
        Me.lbPage51.Size = New System.Drawing.Size(102, 13)
        Me.lbPage51.TabIndex = 21
        Me.lbPage51.TabStop = True
        Me.lbPage51.Text = ""
        Me.lbPage51.LinkAction = Nothing
        '
        'lbPage61
        '
        Me.lbPage61.BackColor = System.Drawing.Color.Transparent
        Me.lbPage61.Enabled = False
        Me.lbPage61.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage61.Location = New System.Drawing.Point(247, 229)
        Me.lbPage61.Name = ""
        Me.lbPage61.Size = New System.Drawing.Size(102, 13)
        Me.lbPage61.TabIndex = 22
        Me.lbPage61.TabStop = True
        Me.lbPage61.Text = ""
        Me.lbPage61.LinkAction = Nothing
        '
        'lbPage71
        '
        Me.lbPage71.BackColor = System.Drawing.Color.Transparent
        Me.lbPage71.Enabled = False
        Me.lbPage71.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage71.Location = New System.Drawing.Point(247, 265)
        Me.lbPage71.Name = ""
        Me.lbPage71.Size = New System.Drawing.Size(102, 13)
        Me.lbPage71.TabIndex = 23
        Me.lbPage71.TabStop = True
        Me.lbPage71.Text = ""
        Me.lbPage71.LinkAction = Nothing
        '
        'lbPage10
        '
        Me.lbPage10.BackColor = System.Drawing.Color.Transparent
        Me.lbPage10.Enabled = False
        Me.lbPage10.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage10.Location = New System.Drawing.Point(247, 301)
        Me.lbPage10.Name = ""
        Me.lbPage10.Size = New System.Drawing.Size(102, 13)
        Me.lbPage10.TabIndex = 24
        Me.lbPage10.TabStop = True
        Me.lbPage10.Text = ""
        Me.lbPage10.LinkAction = Nothing
        '
        'lbPage20
        '
        Me.lbPage20.BackColor = System.Drawing.Color.Transparent
        Me.lbPage20.Enabled = False
        Me.lbPage20.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage20.Location = New System.Drawing.Point(247, 30)
        Me.lbPage20.Name = ""
        Me.lbPage20.Size = New System.Drawing.Size(187, 13)
        Me.lbPage20.TabIndex = 25
        Me.lbPage20.TabStop = True
        Me.lbPage20.Text = ""
        Me.lbPage20.LinkAction = Nothing
        '
        'lbPage30
        '
        Me.lbPage30.AutoEllipsis = True
        Me.lbPage30.BackColor = System.Drawing.Color.Transparent
        Me.lbPage30.Location = New System.Drawing.Point(45, 101)
        Me.lbPage30.Name = ""
        Me.lbPage30.Size = New System.Drawing.Size(378, 13)
        Me.lbPage30.TabIndex = 26
        Me.lbPage30.Text = ""
        '
        'lbPage40
        '
        Me.lbPage40.AutoEllipsis = True
        Me.lbPage40.BackColor = System.Drawing.Color.Transparent
        Me.lbPage40.Location = New System.Drawing.Point(45, 137)
        Me.lbPage40.Name = ""
        Me.lbPage40.Size = New System.Drawing.Size(378, 13)
        Me.lbPage40.TabIndex = 27
        Me.lbPage40.Text = ""
        '
        'lbPage50
        '
        Me.lbPage50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbPage50.AutoEllipsis = True
        Me.lbPage50.BackColor = System.Drawing.Color.Transparent
        Me.lbPage50.Location = New System.Drawing.Point(45, 173)
        Me.lbPage50.Name = ""
        Me.lbPage50.Size = New System.Drawing.Size(477, 13)
        Me.lbPage50.TabIndex = 29
        Me.lbPage50.Text = ""
        '
        'lbPage60
        '
        Me.lbPage60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbPage60.AutoEllipsis = True
        Me.lbPage60.BackColor = System.Drawing.Color.Transparent
        Me.lbPage60.Location = New System.Drawing.Point(45, 209)
        Me.lbPage60.Name = ""
        Me.lbPage60.Size = New System.Drawing.Size(477, 13)
        Me.lbPage60.TabIndex = 30
        Me.lbPage60.Text = ""
        '
        'lbPage70
        '
        Me.lbPage70.AutoEllipsis = True
        Me.lbPage70.BackColor = System.Drawing.Color.Transparent
        Me.lbPage70.Location = New System.Drawing.Point(45, 245)
        Me.lbPage70.Name = ""
        Me.lbPage70.Size = New System.Drawing.Size(475, 13)
        Me.lbPage70.TabIndex = 31
        Me.lbPage70.Text = ""
        '
        'lb71
        '
        Me.lb71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb71.AutoEllipsis = True
        Me.lb71.BackColor = System.Drawing.Color.Transparent
        Me.lb71.Location = New System.Drawing.Point(45, 281)
        Me.lb71.Name = ""
        Me.lb71.Size = New System.Drawing.Size(477, 13)
        Me.lb71.TabIndex = 32
        Me.lb71.Text = ""
        '
        'lb7
        '
        Me.lb7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lb7.AutoEllipsis = True
        Me.lb7.BackColor = System.Drawing.Color.Transparent
        Me.lb7.Location = New System.Drawing.Point(45, 317)
        Me.lb7.Name = ""
        Me.lb7.Size = New System.Drawing.Size(477, 13)
        Me.lb7.TabIndex = 33
        Me.lb7.Text = ""
        '
        'lb6
        '
        Me.lb6.BackColor = System.Drawing.Color.Transparent
        Me.lb6.Enabled = False
        Me.lb6.LinkColor = System.Drawing.Color.Yellow
        Me.lb6.Location = New System.Drawing.Point(355, 267)
        Me.lb6.Name = ""
        Me.lb6.Size = New System.Drawing.Size(67, 13)
        Me.lb6.TabIndex = 39
        Me.lb6.TabStop = True
        Me.lb6.Text = ""
        Me.lb6.LinkAction = Nothing
        '
        'lb5
        '
        Me.lb5.BackColor = System.Drawing.Color.Transparent
        Me.lb5.Enabled = False
        Me.lb5.LinkColor = System.Drawing.Color.Yellow
        Me.lb5.Location = New System.Drawing.Point(355, 231)
        Me.lb5.Name = ""
        Me.lb5.Size = New System.Drawing.Size(67, 13)
        Me.lb5.TabIndex = 38
        Me.lb5.TabStop = True
        Me.lb5.Text = ""
        Me.lb5.LinkAction = Nothing
        '
        'lb4
        '
        Me.lb4.BackColor = System.Drawing.Color.Transparent
        Me.lb4.Enabled = False
        Me.lb4.LinkColor = System.Drawing.Color.Yellow
        Me.lb4.Location = New System.Drawing.Point(355, 195)
        Me.lb4.Name = ""
        Me.lb4.Size = New System.Drawing.Size(67, 13)
        Me.lb4.TabIndex = 37
        Me.lb4.TabStop = True
        Me.lb4.Text = ""
        Me.lb4.LinkAction = Nothing
        '
        'lb3
        '
        Me.lb3.BackColor = System.Drawing.Color.Transparent
        Me.lb3.Enabled = False
        Me.lb3.LinkColor = System.Drawing.Color.Yellow
        Me.lb3.Location = New System.Drawing.Point(355, 159)
        Me.lb3.Name = ""
        Me.lb3.Size = New System.Drawing.Size(67, 13)
        Me.lb3.TabIndex = 36
        Me.lb3.TabStop = True
        Me.lb3.Text = ""
        Me.lb3.LinkAction = Nothing
        '
        'lb2
        '
        Me.lb2.BackColor = System.Drawing.Color.Transparent
        Me.lb2.Enabled = False
        Me.lb2.LinkColor = System.Drawing.Color.Yellow
        Me.lb2.Location = New System.Drawing.Point(355, 121)
        Me.lb2.Name = ""
        Me.lb2.Size = New System.Drawing.Size(67, 13)
        Me.lb2.TabIndex = 35
        Me.lb2.TabStop = True
        Me.lb2.Text = ""
        Me.lb2.LinkAction = Nothing
        '
        'lb1
        '
        Me.lb1.BackColor = System.Drawing.Color.Transparent
        Me.lb1.Enabled = False
        Me.lb1.LinkColor = System.Drawing.Color.Yellow
        Me.lb1.Location = New System.Drawing.Point(355, 85)
        Me.lb1.Name = ""
        Me.lb1.Size = New System.Drawing.Size(67, 13)
        Me.lb1.TabIndex = 34
        Me.lb1.TabStop = True
        Me.lb1.Text = ""
        Me.lb1.LinkAction = Nothing
        '
        'lbPage40_1
        '
        Me.lbPage40_1.BackColor = System.Drawing.Color.Transparent
        Me.lbPage40_1.Enabled = False
        Me.lbPage40_1.LinkColor = System.Drawing.Color.Yellow
        Me.lbPage40_1.Location = New System.Drawing.Point(355, 301)
        Me.lbPage40_1.Name = ""
        Me.lbPage40_1.Size = New System.Drawing.Size(67, 13)
        Me.lbPage40_1.TabIndex = 40
        Me.lbPage40_1.TabStop = True
        Me.lbPage40_1.Text = ""
        Me.lbPage40_1.LinkAction = Nothing
        '
        'btAnalyze
        '
        Me.btAnalyze.AutoSize = True
        Me.btAnalyze.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.btAnalyze.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAnalyze.IsLoading = False
        Me.btAnalyze.Location = New System.Drawing.Point(102, 28)
        Me.btAnalyze.Name = ""
        Me.btAnalyze.Size = New System.Drawing.Size(93, 17)
        Me.btAnalyze.TabIndex = 41
        Me.btAnalyze.Text = ""
        Me.btAnalyze.Setting = Nothing
        Me.btAnalyze.UseVisualStyleBackColor = True
        '
        'SettingsPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.btAnalyze)
        Me.Controls.Add(Me.lbPage40_1)
        Me.Controls.Add(Me.lb6)
        Me.Controls.Add(Me.lb5)
        Me.Controls.Add(Me.lb4)
        Me.Controls.Add(Me.lb3)
        Me.Controls.Add(Me.lb2)
        Me.Controls.Add(Me.lb1)
        Me.Controls.Add(Me.lb7)
        Me.Controls.Add(Me.lb71)
        Me.Controls.Add(Me.lbPage70)
        Me.Controls.Add(Me.lbPage60)
        Me.Controls.Add(Me.lbPage50)
        Me.Controls.Add(Me.lbPage40)
        Me.Controls.Add(Me.lbPage30)
        Me.Controls.Add(Me.lbPage20)
        Me.Controls.Add(Me.lbPage10)
        Me.Controls.Add(Me.lbPage71)
        Me.Controls.Add(Me.lbPage61)
        Me.Controls.Add(Me.lbPage51)
        Me.Controls.Add(Me.lbPage41)
        Me.Controls.Add(Me.lbPage31)
        Me.Controls.Add(Me.lbPage21)
        Me.Controls.Add(Me.lbPage11)
        Me.Controls.Add(Me.btPage7)
        Me.Controls.Add(Me.btPage6)
        Me.Controls.Add(Me.btPage5)
        Me.Controls.Add(Me.btPage4)
        Me.Controls.Add(Me.btPage3)
        Me.Controls.Add(Me.btPage2)
        Me.Controls.Add(Me.grPicture)
        Me.Controls.Add(Me.lbPage1)
        Me.Controls.Add(Me.btPage1)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(528, 349)
        Me.Controls.SetChildIndex(Me.btPage1, 0)
        Me.Controls.SetChildIndex(Me.lbPage1, 0)
        Me.Controls.SetChildIndex(Me.grPicture, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.btPage2, 0)
        Me.Controls.SetChildIndex(Me.btPage3, 0)
        Me.Controls.SetChildIndex(Me.btPage4, 0)
        Me.Controls.SetChildIndex(Me.btPage5, 0)
        Me.Controls.SetChildIndex(Me.btPage6, 0)
        Me.Controls.SetChildIndex(Me.btPage7, 0)
        Me.Controls.SetChildIndex(Me.lbPage11, 0)
        Me.Controls.SetChildIndex(Me.lbPage21, 0)
        Me.Controls.SetChildIndex(Me.lbPage31, 0)
        Me.Controls.SetChildIndex(Me.lbPage41, 0)
        Me.Controls.SetChildIndex(Me.lbPage51, 0)
        Me.Controls.SetChildIndex(Me.lbPage61, 0)
        Me.Controls.SetChildIndex(Me.lbPage71, 0)
        Me.Controls.SetChildIndex(Me.lbPage10, 0)
        Me.Controls.SetChildIndex(Me.lbPage20, 0)
        Me.Controls.SetChildIndex(Me.lbPage30, 0)
        Me.Controls.SetChildIndex(Me.lbPage40, 0)
        Me.Controls.SetChildIndex(Me.lbPage50, 0)
        Me.Controls.SetChildIndex(Me.lbPage60, 0)
        Me.Controls.SetChildIndex(Me.lbPage70, 0)
        Me.Controls.SetChildIndex(Me.lb71, 0)
        Me.Controls.SetChildIndex(Me.lb7, 0)
        Me.Controls.SetChildIndex(Me.lb1, 0)
        Me.Controls.SetChildIndex(Me.lb2, 0)
        Me.Controls.SetChildIndex(Me.lb3, 0)
        Me.Controls.SetChildIndex(Me.lb4, 0)
        Me.Controls.SetChildIndex(Me.lb5, 0)
        Me.Controls.SetChildIndex(Me.lb6, 0)
        Me.Controls.SetChildIndex(Me.lbPage40_1, 0)
        Me.Controls.SetChildIndex(Me.btAnalyze, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private grPicture As RadarControl
    Private btPage1 As SettingCheckBox
    Private lbPage1 As System.Windows.Forms.Label
    Private btPage2 As SettingCheckBox
    Private btPage3 As SettingCheckBox
    Private btPage4 As SettingCheckBox
    Private btPage5 As SettingCheckBox
    Private btPage6 As SettingCheckBox
    Private btPage7 As SettingCheckBox
    Private lbPage11 As IconLinkLabel
    Private lbPage21 As IconLinkLabel
    Private lbPage31 As IconLinkLabel
    Private lbPage41 As IconLinkLabel
    Private lbPage51 As IconLinkLabel
    Private lbPage61 As IconLinkLabel
    Private lbPage71 As IconLinkLabel
    Private lbPage10 As IconLinkLabel
    Private lbPage20 As IconLinkLabel
    Private lbPage30 As System.Windows.Forms.Label
    Private lbPage40 As System.Windows.Forms.Label
    Private lbPage50 As System.Windows.Forms.Label
    Private lbPage60 As System.Windows.Forms.Label
    Private lbPage70 As System.Windows.Forms.Label
    Private lb71 As System.Windows.Forms.Label
    Private lb7 As System.Windows.Forms.Label
    Private lb6 As IconLinkLabel
    Private lb5 As IconLinkLabel
    Private lb4 As IconLinkLabel
    Private lb3 As IconLinkLabel
    Private lb2 As IconLinkLabel
    Private lb1 As IconLinkLabel
    Private lbPage40_1 As IconLinkLabel
    Private btAnalyze As SettingCheckBox
End Class
