Namespace Presets
Partial Class ScanControl
    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    Private zoneSlider As Controls.ItemPanel
    Private lblCurrentFile As System.Windows.Forms.Label
    Private lblTimer As System.Windows.Forms.Label
    Private lblLocation As System.Windows.Forms.Label
    Private lblStage As System.Windows.Forms.Label
    Private lblLogCaption As System.Windows.Forms.Label
    Private pbZone As System.Windows.Forms.ProgressBar
    Private pbTotal As System.Windows.Forms.ProgressBar
    Private lblZoneCaption As System.Windows.Forms.Label
    Private lblTotalCaption As System.Windows.Forms.Label
    Private lblElapsed As System.Windows.Forms.Label
    Private lblLocationCaption As System.Windows.Forms.Label
    Private chkDeepMode As Controls.ItemCheckBox
    Private logView As ScanLogView
    Private lblZoneProgress As System.Windows.Forms.Label
    Private lnkStart As System.Windows.Forms.LinkLabel

    ''' <summary> 
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.zoneSlider = New Controls.ItemPanel()
        Me.lblCurrentFile = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.lblStage = New System.Windows.Forms.Label()
        Me.lblLogCaption = New System.Windows.Forms.Label()
        Me.pbZone = New System.Windows.Forms.ProgressBar()
        Me.pbTotal = New System.Windows.Forms.ProgressBar()
        Me.lblZoneCaption = New System.Windows.Forms.Label()
        Me.lblTotalCaption = New System.Windows.Forms.Label()
        Me.lblElapsed = New System.Windows.Forms.Label()
        Me.lblLocationCaption = New System.Windows.Forms.Label()
        Me.chkDeepMode = New Controls.ItemCheckBox()
        Me.logView = New ScanLogView()
        Me.lblZoneProgress = New System.Windows.Forms.Label()
        Me.lnkStart = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'TweakPanelTitle
        '
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Size = New System.Drawing.Size(526, 18)
        Me.TitleLabel.Text = Panels.Texts.PanelTitle()
        '
        'zoneSlider
        '
        Me.zoneSlider.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.zoneSlider.SetMarginLeft(0)
        Me.zoneSlider.SetMarginTop(0)
        Me.zoneSlider.SetMarginRight(0)
        Me.zoneSlider.SetMarginBottom(0)
        Me.zoneSlider.Location = New System.Drawing.Point(13, 298)
        Me.zoneSlider.Name = Panels.Texts.SliderName()
        Me.zoneSlider.Size = New System.Drawing.Size(508, 96)
        Me.zoneSlider.TabIndex = 6
        Me.zoneSlider.SetSpacing(0)
        '
        'lblCurrentFile
        '
        Me.lblCurrentFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrentFile.AutoEllipsis = True
        Me.lblCurrentFile.Location = New System.Drawing.Point(25, 104)
        Me.lblCurrentFile.Name = Panels.Texts.FileLabelName()
        Me.lblCurrentFile.Size = New System.Drawing.Size(487, 16)
        Me.lblCurrentFile.TabIndex = 10
        Me.lblCurrentFile.Text = Panels.Texts.NoFileText()
        '
        'lblTimer
        '
        Me.lblTimer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimer.AutoEllipsis = True
        Me.lblTimer.BackColor = System.Drawing.Color.Transparent
        Me.lblTimer.Location = New System.Drawing.Point(345, 30)
        Me.lblTimer.Name = Panels.Texts.TimerLabelName()
        Me.lblTimer.Size = New System.Drawing.Size(166, 13)
        Me.lblTimer.TabIndex = 9
        Me.lblTimer.Text = Panels.Texts.TimerInitialText()
        '
        'lblLocation
        '
        Me.lblLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLocation.AutoEllipsis = True
        Me.lblLocation.Location = New System.Drawing.Point(91, 89)
        Me.lblLocation.Name = Panels.Texts.LocationLabelName()
        Me.lblLocation.Size = New System.Drawing.Size(420, 16)
        Me.lblLocation.TabIndex = 8
        Me.lblLocation.Text = Panels.Texts.NoneText()
        '
        'lblStage
        '
        Me.lblStage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStage.AutoEllipsis = True
        Me.lblStage.Location = New System.Drawing.Point(25, 59)
        Me.lblStage.Name = Panels.Texts.StageLabelName()
        Me.lblStage.Size = New System.Drawing.Size(314, 13)
        Me.lblStage.TabIndex = 7
        Me.lblStage.Text = Panels.Texts.StageIdleText()
        '
        'lblLogCaption
        '
        Me.lblLogCaption.Location = New System.Drawing.Point(25, 282)
        Me.lblLogCaption.Name = Panels.Texts.LogLabelName()
        Me.lblLogCaption.Size = New System.Drawing.Size(275, 13)
        Me.lblLogCaption.TabIndex = 12
        Me.lblLogCaption.Text = Panels.Texts.LogLabelText()
        '
        'pbZone
        '
        Me.pbZone.BackColor = System.Drawing.SystemColors.Control
        Me.pbZone.Location = New System.Drawing.Point(28, 141)
        Me.pbZone.Name = Panels.Texts.ZoneBarName()
        Me.pbZone.Size = New System.Drawing.Size(484, 13)
        Me.pbZone.Step = 1
        Me.pbZone.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbZone.TabIndex = 13
        '
        'pbTotal
        '
        Me.pbTotal.BackColor = System.Drawing.SystemColors.Control
        Me.pbTotal.Location = New System.Drawing.Point(28, 174)
        Me.pbTotal.Name = Panels.Texts.TotalBarName()
        Me.pbTotal.Size = New System.Drawing.Size(484, 13)
        Me.pbTotal.Step = 1
        Me.pbTotal.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbTotal.TabIndex = 14
        '
        'lblZoneCaption
        '
        Me.lblZoneCaption.Location = New System.Drawing.Point(25, 125)
        Me.lblZoneCaption.Name = Panels.Texts.ZoneCaptionName()
        Me.lblZoneCaption.Size = New System.Drawing.Size(236, 13)
        Me.lblZoneCaption.TabIndex = 15
        Me.lblZoneCaption.Text = Panels.Texts.ZoneCaptionText()
        '
        'lblTotalCaption
        '
        Me.lblTotalCaption.Location = New System.Drawing.Point(25, 157)
        Me.lblTotalCaption.Name = Panels.Texts.TotalCaptionName()
        Me.lblTotalCaption.Size = New System.Drawing.Size(275, 14)
        Me.lblTotalCaption.TabIndex = 21
        Me.lblTotalCaption.Text = Panels.Texts.TotalCaptionText()
        '
        'lblElapsed
        '
        Me.lblElapsed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblElapsed.AutoEllipsis = True
        Me.lblElapsed.Location = New System.Drawing.Point(25, 73)
        Me.lblElapsed.Name = Panels.Texts.ElapsedLabelName()
        Me.lblElapsed.Size = New System.Drawing.Size(94, 16)
        Me.lblElapsed.TabIndex = 22
        Me.lblElapsed.Text = Panels.Texts.ElapsedInitialText()
        '
        'lblLocationCaption
        '
        Me.lblLocationCaption.Location = New System.Drawing.Point(25, 89)
        Me.lblLocationCaption.Name = Panels.Texts.LocationCaptionName()
        Me.lblLocationCaption.Size = New System.Drawing.Size(70, 16)
        Me.lblLocationCaption.TabIndex = 24
        Me.lblLocationCaption.Text = Panels.Texts.LocationCaptionText()
        '
        'chkDeepMode
        '
        Me.chkDeepMode.AutoSize = True
        Me.chkDeepMode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chkDeepMode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDeepMode.SetUseBackgroundLoad(False)
        Me.chkDeepMode.Location = New System.Drawing.Point(142, 27)
        Me.chkDeepMode.Name = Panels.Texts.DeepModeBoxName()
        Me.chkDeepMode.Size = New System.Drawing.Size(72, 18)
        Me.chkDeepMode.TabIndex = 26
        Me.chkDeepMode.Text = Panels.Texts.DeepModeBoxText()
        Me.chkDeepMode.SetItem(Nothing)
        Me.chkDeepMode.UseVisualStyleBackColor = True
        '
        'logView
        '
        Me.logView.BackColor = System.Drawing.Color.White
        Me.logView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.logView.Location = New System.Drawing.Point(28, 197)
        Me.logView.Name = Panels.Texts.LogViewName()
        Me.logView.Size = New System.Drawing.Size(483, 70)
        Me.logView.TabIndex = 27
        '
        'lblZoneProgress
        '
        Me.lblZoneProgress.AutoSize = True
        Me.lblZoneProgress.Location = New System.Drawing.Point(345, 59)
        Me.lblZoneProgress.Name = Panels.Texts.ZoneProgressLabelName()
        Me.lblZoneProgress.Size = New System.Drawing.Size(121, 13)
        Me.lblZoneProgress.TabIndex = 28
        Me.lblZoneProgress.Text = Panels.Texts.ZoneProgressText()
        '
        'lnkStart
        '
        Me.lnkStart.AutoSize = True
        Me.lnkStart.BackColor = System.Drawing.Color.Transparent
        Me.lnkStart.Location = New System.Drawing.Point(25, 30)
        Me.lnkStart.Name = Panels.Texts.StartLinkCaption()
        Me.lnkStart.Size = New System.Drawing.Size(55, 13)
        Me.lnkStart.TabIndex = 29
        Me.lnkStart.TabStop = True
        Me.lnkStart.Text = Panels.Texts.StartLinkCaption()
        '
        'ScanControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Panels.Texts.PanelTitle())
        Me.Controls.Add(Me.lnkStart)
        Me.Controls.Add(Me.lblZoneProgress)
        Me.Controls.Add(Me.logView)
        Me.Controls.Add(Me.chkDeepMode)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblLocationCaption)
        Me.Controls.Add(Me.lblElapsed)
        Me.Controls.Add(Me.lblTotalCaption)
        Me.Controls.Add(Me.lblZoneCaption)
        Me.Controls.Add(Me.pbTotal)
        Me.Controls.Add(Me.pbZone)
        Me.Controls.Add(Me.lblLogCaption)
        Me.Controls.Add(Me.lblCurrentFile)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.lblStage)
        Me.Controls.Add(Me.zoneSlider)
        Me.Name = Panels.Texts.ControlName()
        Me.Size = New System.Drawing.Size(524, 397)
        Me.Controls.SetChildIndex(Me.zoneSlider, 0)
        Me.Controls.SetChildIndex(Me.TitleLabel, 0)
        Me.Controls.SetChildIndex(Me.lblStage, 0)
        Me.Controls.SetChildIndex(Me.lblTimer, 0)
        Me.Controls.SetChildIndex(Me.lblCurrentFile, 0)
        Me.Controls.SetChildIndex(Me.lblLogCaption, 0)
        Me.Controls.SetChildIndex(Me.pbZone, 0)
        Me.Controls.SetChildIndex(Me.pbTotal, 0)
        Me.Controls.SetChildIndex(Me.lblZoneCaption, 0)
        Me.Controls.SetChildIndex(Me.lblTotalCaption, 0)
        Me.Controls.SetChildIndex(Me.lblElapsed, 0)
        Me.Controls.SetChildIndex(Me.lblLocationCaption, 0)
        Me.Controls.SetChildIndex(Me.lblLocation, 0)
        Me.Controls.SetChildIndex(Me.chkDeepMode, 0)
        Me.Controls.SetChildIndex(Me.logView, 0)
        Me.Controls.SetChildIndex(Me.lblZoneProgress, 0)
        Me.Controls.SetChildIndex(Me.lnkStart, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
