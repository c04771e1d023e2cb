Namespace ScanPanels
Partial Class ScanPanel
    Friend WithEvents RadarControl As Configuration.V
    Friend WithEvents OptionCheckBox1 As FolderPicker.BoundCheckBox
    Friend WithEvents OptionsLabel As Windows.Forms.Label
    Friend WithEvents OptionCheckBox2 As FolderPicker.BoundCheckBox
    Friend WithEvents OptionCheckBox3 As FolderPicker.BoundCheckBox
    Friend WithEvents OptionCheckBox4 As FolderPicker.BoundCheckBox
    Friend WithEvents OptionCheckBox5 As FolderPicker.BoundCheckBox
    Friend WithEvents OptionCheckBox6 As FolderPicker.BoundCheckBox
    Friend WithEvents OptionCheckBox7 As FolderPicker.BoundCheckBox
    Friend WithEvents StartScanLink As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink1 As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink2 As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink3 As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink4 As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink5 As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink6 As FolderPicker.LinkCaption
    Friend WithEvents DetailsLink7 As FolderPicker.LinkCaption
    Friend WithEvents ClearAllLink As FolderPicker.LinkCaption
    Friend WithEvents ResultLabel1 As Windows.Forms.Label
    Friend WithEvents ResultLabel2 As Windows.Forms.Label
    Friend WithEvents ResultLabel3 As Windows.Forms.Label
    Friend WithEvents ResultLabel4 As Windows.Forms.Label
    Friend WithEvents ResultLabel5 As Windows.Forms.Label
    Friend WithEvents ResultLabel6 As Windows.Forms.Label
    Friend WithEvents ResultLabel7 As Windows.Forms.Label
    Friend WithEvents ActionLink6 As FolderPicker.LinkCaption
    Friend WithEvents ActionLink5 As FolderPicker.LinkCaption
    Friend WithEvents ActionLink4 As FolderPicker.LinkCaption
    Friend WithEvents ActionLink3 As FolderPicker.LinkCaption
    Friend WithEvents ActionLink2 As FolderPicker.LinkCaption
    Friend WithEvents ActionLink1 As FolderPicker.LinkCaption
    Friend WithEvents ActionLink7 As FolderPicker.LinkCaption

    Private Sub InitializeComponent()
        RadarControl = New Configuration.V
        OptionCheckBox1 = New FolderPicker.BoundCheckBox
        OptionsLabel = New Windows.Forms.Label
        OptionCheckBox2 = New FolderPicker.BoundCheckBox
        OptionCheckBox3 = New FolderPicker.BoundCheckBox
        OptionCheckBox4 = New FolderPicker.BoundCheckBox
        OptionCheckBox5 = New FolderPicker.BoundCheckBox
        OptionCheckBox6 = New FolderPicker.BoundCheckBox
        OptionCheckBox7 = New FolderPicker.BoundCheckBox
        StartScanLink = New FolderPicker.LinkCaption
        DetailsLink1 = New FolderPicker.LinkCaption
        DetailsLink2 = New FolderPicker.LinkCaption
        DetailsLink3 = New FolderPicker.LinkCaption
        DetailsLink4 = New FolderPicker.LinkCaption
        DetailsLink5 = New FolderPicker.LinkCaption
        DetailsLink6 = New FolderPicker.LinkCaption
        DetailsLink7 = New FolderPicker.LinkCaption
        ClearAllLink = New FolderPicker.LinkCaption
        ResultLabel1 = New Windows.Forms.Label
        ResultLabel2 = New Windows.Forms.Label
        ResultLabel3 = New Windows.Forms.Label
        ResultLabel4 = New Windows.Forms.Label
        ResultLabel5 = New Windows.Forms.Label
        ResultLabel6 = New Windows.Forms.Label
        ResultLabel7 = New Windows.Forms.Label
        ActionLink6 = New FolderPicker.LinkCaption
        ActionLink5 = New FolderPicker.LinkCaption
        ActionLink4 = New FolderPicker.LinkCaption
        ActionLink3 = New FolderPicker.LinkCaption
        ActionLink2 = New FolderPicker.LinkCaption
        ActionLink1 = New FolderPicker.LinkCaption
        ActionLink7 = New FolderPicker.LinkCaption
        SuspendLayout()
        cu.Location = New System.Drawing.Point(0, 0)
        cu.Size = New System.Drawing.Size(530, 18)
        cu.Text = u.cj.ahk
        RadarControl.Anchor = CType((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        RadarControl.BackColor = System.Drawing.Color.Transparent
        RadarControl.VK(False)
        RadarControl.Location = New System.Drawing.Point(445, 60)
        RadarControl.Name = u.cj.tj
        RadarControl.Size = New System.Drawing.Size(80, 80)
        RadarControl.TabIndex = 6
        OptionCheckBox1.AutoSize = True
        OptionCheckBox1.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox1.Checked = True
        OptionCheckBox1.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox1.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox1.ee(False)
        OptionCheckBox1.Location = New System.Drawing.Point(28, 81)
        OptionCheckBox1.Name = u.cj.ahl
        OptionCheckBox1.Size = New System.Drawing.Size(182, 18)
        OptionCheckBox1.TabIndex = 7
        OptionCheckBox1.Text = u.cj.ahm
        OptionCheckBox1.d(Nothing)
        OptionCheckBox1.UseVisualStyleBackColor = False
        OptionsLabel.AutoSize = True
        OptionsLabel.BackColor = System.Drawing.Color.Transparent
        OptionsLabel.Location = New System.Drawing.Point(15, 65)
        OptionsLabel.Name = u.cj.lc
        OptionsLabel.Size = New System.Drawing.Size(93, 13)
        OptionsLabel.TabIndex = 8
        OptionsLabel.Text = u.cj.ahn
        OptionCheckBox2.AutoSize = True
        OptionCheckBox2.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox2.Checked = True
        OptionCheckBox2.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox2.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox2.ee(False)
        OptionCheckBox2.Location = New System.Drawing.Point(28, 117)
        OptionCheckBox2.Name = u.cj.aho
        OptionCheckBox2.Size = New System.Drawing.Size(172, 18)
        OptionCheckBox2.TabIndex = 9
        OptionCheckBox2.Text = u.cj.ahp
        OptionCheckBox2.d(Nothing)
        OptionCheckBox2.UseVisualStyleBackColor = False
        OptionCheckBox3.AutoSize = True
        OptionCheckBox3.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox3.Checked = True
        OptionCheckBox3.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox3.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox3.ee(False)
        OptionCheckBox3.Location = New System.Drawing.Point(28, 153)
        OptionCheckBox3.Name = u.cj.ahq
        OptionCheckBox3.Size = New System.Drawing.Size(150, 18)
        OptionCheckBox3.TabIndex = 11
        OptionCheckBox3.Text = u.cj.ahr
        OptionCheckBox3.d(Nothing)
        OptionCheckBox3.UseVisualStyleBackColor = False
        OptionCheckBox4.AutoSize = True
        OptionCheckBox4.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox4.Checked = True
        OptionCheckBox4.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox4.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox4.ee(False)
        OptionCheckBox4.Location = New System.Drawing.Point(28, 189)
        OptionCheckBox4.Name = u.cj.ahs
        OptionCheckBox4.Size = New System.Drawing.Size(162, 18)
        OptionCheckBox4.TabIndex = 12
        OptionCheckBox4.Text = u.cj.aht
        OptionCheckBox4.d(Nothing)
        OptionCheckBox4.UseVisualStyleBackColor = False
        OptionCheckBox5.AutoSize = True
        OptionCheckBox5.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox5.Checked = True
        OptionCheckBox5.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox5.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox5.ee(False)
        OptionCheckBox5.Location = New System.Drawing.Point(28, 225)
        OptionCheckBox5.Name = u.cj.ahu
        OptionCheckBox5.Size = New System.Drawing.Size(172, 18)
        OptionCheckBox5.TabIndex = 13
        OptionCheckBox5.Text = u.cj.ahv
        OptionCheckBox5.d(Nothing)
        OptionCheckBox5.UseVisualStyleBackColor = False
        OptionCheckBox6.AutoSize = True
        OptionCheckBox6.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox6.Checked = True
        OptionCheckBox6.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox6.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox6.ee(False)
        OptionCheckBox6.Location = New System.Drawing.Point(28, 261)
        OptionCheckBox6.Name = u.cj.ahw
        OptionCheckBox6.Size = New System.Drawing.Size(74, 18)
        OptionCheckBox6.TabIndex = 14
        OptionCheckBox6.Text = u.cj.ahx
        OptionCheckBox6.d(Nothing)
        OptionCheckBox6.UseVisualStyleBackColor = False
        OptionCheckBox7.AutoSize = True
        OptionCheckBox7.BackColor = System.Drawing.Color.WhiteSmoke
        OptionCheckBox7.Checked = True
        OptionCheckBox7.CheckState = Windows.Forms.CheckState.Checked
        OptionCheckBox7.FlatStyle = Windows.Forms.FlatStyle.System
        OptionCheckBox7.ee(False)
        OptionCheckBox7.Location = New System.Drawing.Point(28, 297)
        OptionCheckBox7.Name = u.cj.ahy
        OptionCheckBox7.Size = New System.Drawing.Size(75, 18)
        OptionCheckBox7.TabIndex = 15
        OptionCheckBox7.Text = u.cj.ahz
        OptionCheckBox7.d(Nothing)
        OptionCheckBox7.UseVisualStyleBackColor = False
        StartScanLink.AutoSize = True
        StartScanLink.BackColor = System.Drawing.Color.Transparent
        StartScanLink.LinkColor = System.Drawing.Color.Yellow
        StartScanLink.Location = New System.Drawing.Point(15, 30)
        StartScanLink.Name = u.cj.th
        StartScanLink.Size = New System.Drawing.Size(57, 13)
        StartScanLink.TabIndex = 16
        StartScanLink.TabStop = True
        StartScanLink.Text = u.cj.ti
        StartScanLink.d(Nothing)
        DetailsLink1.BackColor = System.Drawing.Color.Transparent
        DetailsLink1.Enabled = False
        DetailsLink1.LinkColor = System.Drawing.Color.Yellow
        DetailsLink1.Location = New System.Drawing.Point(247, 83)
        DetailsLink1.Name = u.cj.aia
        DetailsLink1.Size = New System.Drawing.Size(102, 13)
        DetailsLink1.TabIndex = 17
        DetailsLink1.TabStop = True
        DetailsLink1.Text = u.cj.abc
        DetailsLink1.d(Nothing)
        DetailsLink2.BackColor = System.Drawing.Color.Transparent
        DetailsLink2.Enabled = False
        DetailsLink2.LinkColor = System.Drawing.Color.Yellow
        DetailsLink2.Location = New System.Drawing.Point(247, 119)
        DetailsLink2.Name = u.cj.aib
        DetailsLink2.Size = New System.Drawing.Size(102, 13)
        DetailsLink2.TabIndex = 18
        DetailsLink2.TabStop = True
        DetailsLink2.Text = u.cj.abc
        DetailsLink2.d(Nothing)
        DetailsLink3.BackColor = System.Drawing.Color.Transparent
        DetailsLink3.Enabled = False
        DetailsLink3.LinkColor = System.Drawing.Color.Yellow
        DetailsLink3.Location = New System.Drawing.Point(247, 157)
        DetailsLink3.Name = u.cj.aic
        DetailsLink3.Size = New System.Drawing.Size(102, 13)
        DetailsLink3.TabIndex = 20
        DetailsLink3.TabStop = True
        DetailsLink3.Text = u.cj.abc
        DetailsLink3.d(Nothing)
        DetailsLink4.BackColor = System.Drawing.Color.Transparent
        DetailsLink4.Enabled = False
        DetailsLink4.LinkColor = System.Drawing.Color.Yellow
        DetailsLink4.Location = New System.Drawing.Point(247, 193)
        DetailsLink4.Name = u.cj.aid
        DetailsLink4.Size = New System.Drawing.Size(102, 13)
        DetailsLink4.TabIndex = 21
        DetailsLink4.TabStop = True
        DetailsLink4.Text = u.cj.abc
        DetailsLink4.d(Nothing)
        DetailsLink5.BackColor = System.Drawing.Color.Transparent
        DetailsLink5.Enabled = False
        DetailsLink5.LinkColor = System.Drawing.Color.Yellow
        DetailsLink5.Location = New System.Drawing.Point(247, 229)
        DetailsLink5.Name = u.cj.aie
        DetailsLink5.Size = New System.Drawing.Size(102, 13)
        DetailsLink5.TabIndex = 22
        DetailsLink5.TabStop = True
        DetailsLink5.Text = u.cj.abc
        DetailsLink5.d(Nothing)
        DetailsLink6.BackColor = System.Drawing.Color.Transparent
        DetailsLink6.Enabled = False
        DetailsLink6.LinkColor = System.Drawing.Color.Yellow
        DetailsLink6.Location = New System.Drawing.Point(247, 265)
        DetailsLink6.Name = u.cj.aif
        DetailsLink6.Size = New System.Drawing.Size(102, 13)
        DetailsLink6.TabIndex = 23
        DetailsLink6.TabStop = True
        DetailsLink6.Text = u.cj.abc
        DetailsLink6.d(Nothing)
        DetailsLink7.BackColor = System.Drawing.Color.Transparent
        DetailsLink7.Enabled = False
        DetailsLink7.LinkColor = System.Drawing.Color.Yellow
        DetailsLink7.Location = New System.Drawing.Point(247, 301)
        DetailsLink7.Name = u.cj.aig
        DetailsLink7.Size = New System.Drawing.Size(102, 13)
        DetailsLink7.TabIndex = 24
        DetailsLink7.TabStop = True
        DetailsLink7.Text = u.cj.abc
        DetailsLink7.d(Nothing)
        ClearAllLink.BackColor = System.Drawing.Color.Transparent
        ClearAllLink.Enabled = False
        ClearAllLink.LinkColor = System.Drawing.Color.Yellow
        ClearAllLink.Location = New System.Drawing.Point(247, 30)
        ClearAllLink.Name = u.cj.tf
        ClearAllLink.Size = New System.Drawing.Size(187, 13)
        ClearAllLink.TabIndex = 25
        ClearAllLink.TabStop = True
        ClearAllLink.Text = u.cj.aih
        ClearAllLink.d(Nothing)
        ResultLabel1.AutoEllipsis = True
        ResultLabel1.BackColor = System.Drawing.Color.Transparent
        ResultLabel1.Location = New System.Drawing.Point(45, 101)
        ResultLabel1.Name = u.cj.aii
        ResultLabel1.Size = New System.Drawing.Size(378, 13)
        ResultLabel1.TabIndex = 26
        ResultLabel1.Text = u.cj.qp
        ResultLabel2.AutoEllipsis = True
        ResultLabel2.BackColor = System.Drawing.Color.Transparent
        ResultLabel2.Location = New System.Drawing.Point(45, 137)
        ResultLabel2.Name = u.cj.aij
        ResultLabel2.Size = New System.Drawing.Size(378, 13)
        ResultLabel2.TabIndex = 27
        ResultLabel2.Text = u.cj.qp
        ResultLabel3.Anchor = CType(((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Left) _
                    Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        ResultLabel3.AutoEllipsis = True
        ResultLabel3.BackColor = System.Drawing.Color.Transparent
        ResultLabel3.Location = New System.Drawing.Point(45, 173)
        ResultLabel3.Name = u.cj.aik
        ResultLabel3.Size = New System.Drawing.Size(477, 13)
        ResultLabel3.TabIndex = 29
        ResultLabel3.Text = u.cj.qp
        ResultLabel4.Anchor = CType(((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Left) _
                    Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        ResultLabel4.AutoEllipsis = True
        ResultLabel4.BackColor = System.Drawing.Color.Transparent
        ResultLabel4.Location = New System.Drawing.Point(45, 209)
        ResultLabel4.Name = u.cj.ail
        ResultLabel4.Size = New System.Drawing.Size(477, 13)
        ResultLabel4.TabIndex = 30
        ResultLabel4.Text = u.cj.qp
        ResultLabel5.AutoEllipsis = True
        ResultLabel5.BackColor = System.Drawing.Color.Transparent
        ResultLabel5.Location = New System.Drawing.Point(45, 245)
        ResultLabel5.Name = u.cj.aim
        ResultLabel5.Size = New System.Drawing.Size(475, 13)
        ResultLabel5.TabIndex = 31
        ResultLabel5.Text = u.cj.qp
        ResultLabel6.Anchor = CType(((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Left) _
                    Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        ResultLabel6.AutoEllipsis = True
        ResultLabel6.BackColor = System.Drawing.Color.Transparent
        ResultLabel6.Location = New System.Drawing.Point(45, 281)
        ResultLabel6.Name = u.cj.ain
        ResultLabel6.Size = New System.Drawing.Size(477, 13)
        ResultLabel6.TabIndex = 32
        ResultLabel6.Text = u.cj.qp
        ResultLabel7.Anchor = CType(((Windows.Forms.AnchorStyles.Top Or Windows.Forms.AnchorStyles.Left) _
                    Or Windows.Forms.AnchorStyles.Right), Windows.Forms.AnchorStyles)
        ResultLabel7.AutoEllipsis = True
        ResultLabel7.BackColor = System.Drawing.Color.Transparent
        ResultLabel7.Location = New System.Drawing.Point(45, 317)
        ResultLabel7.Name = u.cj.aio
        ResultLabel7.Size = New System.Drawing.Size(477, 13)
        ResultLabel7.TabIndex = 33
        ResultLabel7.Text = u.cj.qp
        ActionLink6.BackColor = System.Drawing.Color.Transparent
        ActionLink6.Enabled = False
        ActionLink6.LinkColor = System.Drawing.Color.Yellow
        ActionLink6.Location = New System.Drawing.Point(355, 267)
        ActionLink6.Name = u.cj.aip
        ActionLink6.Size = New System.Drawing.Size(67, 13)
        ActionLink6.TabIndex = 39
        ActionLink6.TabStop = True
        ActionLink6.Text = u.cj.yj
        ActionLink6.d(Nothing)
        ActionLink5.BackColor = System.Drawing.Color.Transparent
        ActionLink5.Enabled = False
        ActionLink5.LinkColor = System.Drawing.Color.Yellow
        ActionLink5.Location = New System.Drawing.Point(355, 231)
        ActionLink5.Name = u.cj.aiq
        ActionLink5.Size = New System.Drawing.Size(67, 13)
        ActionLink5.TabIndex = 38
        ActionLink5.TabStop = True
        ActionLink5.Text = u.cj.yj
        ActionLink5.d(Nothing)
        ActionLink4.BackColor = System.Drawing.Color.Transparent
        ActionLink4.Enabled = False
        ActionLink4.LinkColor = System.Drawing.Color.Yellow
        ActionLink4.Location = New System.Drawing.Point(355, 195)
        ActionLink4.Name = u.cj.air
        ActionLink4.Size = New System.Drawing.Size(67, 13)
        ActionLink4.TabIndex = 37
        ActionLink4.TabStop = True
        ActionLink4.Text = u.cj.yj
        ActionLink4.d(Nothing)
        ActionLink3.BackColor = System.Drawing.Color.Transparent
        ActionLink3.Enabled = False
        ActionLink3.LinkColor = System.Drawing.Color.Yellow
        ActionLink3.Location = New System.Drawing.Point(355, 159)
        ActionLink3.Name = u.cj.ais
        ActionLink3.Size = New System.Drawing.Size(67, 13)
        ActionLink3.TabIndex = 36
        ActionLink3.TabStop = True
        ActionLink3.Text = u.cj.yj
        ActionLink3.d(Nothing)
        ActionLink2.BackColor = System.Drawing.Color.Transparent
        ActionLink2.Enabled = False
        ActionLink2.LinkColor = System.Drawing.Color.Yellow
        ActionLink2.Location = New System.Drawing.Point(355, 121)
        ActionLink2.Name = u.cj.ait
        ActionLink2.Size = New System.Drawing.Size(67, 13)
        ActionLink2.TabIndex = 35
        ActionLink2.TabStop = True
        ActionLink2.Text = u.cj.yj
        ActionLink2.d(Nothing)
        ActionLink1.BackColor = System.Drawing.Color.Transparent
        ActionLink1.Enabled = False
        ActionLink1.LinkColor = System.Drawing.Color.Yellow
        ActionLink1.Location = New System.Drawing.Point(355, 85)
        ActionLink1.Name = u.cj.aiu
        ActionLink1.Size = New System.Drawing.Size(67, 13)
        ActionLink1.TabIndex = 34
        ActionLink1.TabStop = True
        ActionLink1.Text = u.cj.yj
        ActionLink1.d(Nothing)
        ActionLink7.BackColor = System.Drawing.Color.Transparent
        ActionLink7.Enabled = False
        ActionLink7.LinkColor = System.Drawing.Color.Yellow
        ActionLink7.Location = New System.Drawing.Point(355, 301)
        ActionLink7.Name = u.cj.aiv
        ActionLink7.Size = New System.Drawing.Size(67, 13)
        ActionLink7.TabIndex = 40
        ActionLink7.TabStop = True
        ActionLink7.Text = u.cj.yj
        ActionLink7.d(Nothing)
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        i(u.cj.ahk)
        Controls.Add(ActionLink7)
        Controls.Add(ActionLink6)
        Controls.Add(ActionLink5)
        Controls.Add(ActionLink4)
        Controls.Add(ActionLink3)
        Controls.Add(ActionLink2)
        Controls.Add(ActionLink1)
        Controls.Add(ResultLabel7)
        Controls.Add(ResultLabel6)
        Controls.Add(ResultLabel5)
        Controls.Add(ResultLabel4)
        Controls.Add(ResultLabel3)
        Controls.Add(ResultLabel2)
        Controls.Add(ResultLabel1)
        Controls.Add(ClearAllLink)
        Controls.Add(DetailsLink7)
        Controls.Add(DetailsLink6)
        Controls.Add(DetailsLink5)
        Controls.Add(DetailsLink4)
        Controls.Add(DetailsLink3)
        Controls.Add(DetailsLink2)
        Controls.Add(DetailsLink1)
        Controls.Add(StartScanLink)
        Controls.Add(OptionCheckBox7)
        Controls.Add(OptionCheckBox6)
        Controls.Add(OptionCheckBox5)
        Controls.Add(OptionCheckBox4)
        Controls.Add(OptionCheckBox3)
        Controls.Add(OptionCheckBox2)
        Controls.Add(RadarControl)
        Controls.Add(OptionsLabel)
        Controls.Add(OptionCheckBox1)
        Name = u.cj.aiw
        Size = New System.Drawing.Size(528, 349)
        Controls.SetChildIndex(OptionCheckBox1, 0)
        Controls.SetChildIndex(OptionsLabel, 0)
        Controls.SetChildIndex(RadarControl, 0)
        Controls.SetChildIndex(cu, 0)
        Controls.SetChildIndex(OptionCheckBox2, 0)
        Controls.SetChildIndex(OptionCheckBox3, 0)
        Controls.SetChildIndex(OptionCheckBox4, 0)
        Controls.SetChildIndex(OptionCheckBox5, 0)
        Controls.SetChildIndex(OptionCheckBox6, 0)
        Controls.SetChildIndex(OptionCheckBox7, 0)
        Controls.SetChildIndex(StartScanLink, 0)
        Controls.SetChildIndex(DetailsLink1, 0)
        Controls.SetChildIndex(DetailsLink2, 0)
        Controls.SetChildIndex(DetailsLink3, 0)
        Controls.SetChildIndex(DetailsLink4, 0)
        Controls.SetChildIndex(DetailsLink5, 0)
        Controls.SetChildIndex(DetailsLink6, 0)
        Controls.SetChildIndex(DetailsLink7, 0)
        Controls.SetChildIndex(ClearAllLink, 0)
        Controls.SetChildIndex(ResultLabel1, 0)
        Controls.SetChildIndex(ResultLabel2, 0)
        Controls.SetChildIndex(ResultLabel3, 0)
        Controls.SetChildIndex(ResultLabel4, 0)
        Controls.SetChildIndex(ResultLabel5, 0)
        Controls.SetChildIndex(ResultLabel6, 0)
        Controls.SetChildIndex(ResultLabel7, 0)
        Controls.SetChildIndex(ActionLink1, 0)
        Controls.SetChildIndex(ActionLink2, 0)
        Controls.SetChildIndex(ActionLink3, 0)
        Controls.SetChildIndex(ActionLink4, 0)
        Controls.SetChildIndex(ActionLink5, 0)
        Controls.SetChildIndex(ActionLink6, 0)
        Controls.SetChildIndex(ActionLink7, 0)
        ResumeLayout(False)
        PerformLayout()

    End Sub
End Class
End Namespace
