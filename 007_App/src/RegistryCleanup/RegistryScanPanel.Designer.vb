Namespace RegistryCleanup
    Partial Class RegistryScanPanel
        Inherits ScanPanelBase(Of ScanEntry)

        'Form overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Private Sub InitializeComponent()
            Me.m_OptionGrid = New OptionGrid
            Me.lnkClearAll = New TweakLink
            Me.lnkStartScan = New TweakLink
            Me.radar = New RadarView
            Me.lnkSettings = New System.Windows.Forms.LinkLabel
            Me.SuspendLayout()
            '
            'lNameAndStatus
            '
            Me.lNameAndStatus.Size = New System.Drawing.Size(528, 18)
            Me.lNameAndStatus.Text = ResourceStrings.GetRegistrySectionName()
            '
            'm_OptionGrid
            '
            Me.m_OptionGrid.LeftMargin = 0
            Me.m_OptionGrid.TopMargin = 0
            Me.m_OptionGrid.HorizontalSpacing = 15
            Me.m_OptionGrid.VerticalSpacing = 30
            Me.m_OptionGrid.Location = New System.Drawing.Point(0, 53)
            Me.m_OptionGrid.Name = ResourceStrings.GetOptionGridName()
            Me.m_OptionGrid.Size = New System.Drawing.Size(522, 341)
            Me.m_OptionGrid.TabIndex = 6
            Me.m_OptionGrid.ItemStyle = 0
            '
            'lnkClearAll
            '
            Me.lnkClearAll.BackColor = System.Drawing.Color.Transparent
            Me.lnkClearAll.Enabled = False
            Me.lnkClearAll.LinkColor = System.Drawing.Color.Yellow
            Me.lnkClearAll.Location = New System.Drawing.Point(211, 28)
            Me.lnkClearAll.Name = ResourceStrings.GetClearAllLinkName()
            Me.lnkClearAll.Size = New System.Drawing.Size(210, 13)
            Me.lnkClearAll.TabIndex = 27
            Me.lnkClearAll.TabStop = True
            Me.lnkClearAll.Text = ResourceStrings.GetClearAllText()
            Me.lnkClearAll.ToolTip = Nothing
            '
            'lnkStartScan
            '
            Me.lnkStartScan.AutoSize = True
            Me.lnkStartScan.BackColor = System.Drawing.Color.Transparent
            Me.lnkStartScan.LinkColor = System.Drawing.Color.Yellow
            Me.lnkStartScan.Location = New System.Drawing.Point(15, 28)
            Me.lnkStartScan.Name = ResourceStrings.GetStartLinkName()
            Me.lnkStartScan.Size = New System.Drawing.Size(57, 13)
            Me.lnkStartScan.TabIndex = 26
            Me.lnkStartScan.TabStop = True
            Me.lnkStartScan.Text = ResourceStrings.GetStartLinkText()
            Me.lnkStartScan.ToolTip = Nothing
            '
            'radar
            '
            Me.radar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.radar.BackColor = System.Drawing.Color.Transparent
            Me.radar.Animated = False
            Me.radar.Location = New System.Drawing.Point(442, 20)
            Me.radar.Name = ResourceStrings.GetRadarName()
            Me.radar.Size = New System.Drawing.Size(80, 80)
            Me.radar.TabIndex = 28
            '
            'lnkSettings
            '
            Me.lnkSettings.AutoSize = True
            Me.lnkSettings.Location = New System.Drawing.Point(99, 28)
            Me.lnkSettings.Name = ResourceStrings.GetSettingsLinkName()
            Me.lnkSettings.Size = New System.Drawing.Size(43, 13)
            Me.lnkSettings.TabIndex = 29
            Me.lnkSettings.TabStop = True
            Me.lnkSettings.Text = ResourceStrings.GetSettingsLinkText()
            '
            'RegistryScanPanel
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.SectionName = ResourceStrings.GetRegistrySectionName()
            Me.Controls.Add(Me.lnkSettings)
            Me.Controls.Add(Me.radar)
            Me.Controls.Add(Me.lnkClearAll)
            Me.Controls.Add(Me.lnkStartScan)
            Me.Controls.Add(Me.m_OptionGrid)
            Me.Name = ResourceStrings.GetRegistryPanelName()
            Me.Size = New System.Drawing.Size(526, 397)
            Me.Controls.SetChildIndex(Me.m_OptionGrid, 0)
            Me.Controls.SetChildIndex(Me.lNameAndStatus, 0)
            Me.Controls.SetChildIndex(Me.lnkStartScan, 0)
            Me.Controls.SetChildIndex(Me.lnkClearAll, 0)
            Me.Controls.SetChildIndex(Me.radar, 0)
            Me.Controls.SetChildIndex(Me.lnkSettings, 0)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Private m_OptionGrid As OptionGrid
        Private lnkClearAll As TweakLink
        Private lnkStartScan As TweakLink
        Private radar As RadarView
        Private lnkSettings As System.Windows.Forms.LinkLabel

    End Class
End Namespace
