Partial Class SettingsPanel
    Inherits ExpandablePanel

    Private m_tweaksGroupBox As CategoryLinkPanel
    Private m_ipTable As System.Windows.Forms.NumericUpDown
    Private m_htmlRegTable As System.Windows.Forms.NumericUpDown
    Private m_addrLabel As System.Windows.Forms.Label
    Private m_timeLabel As System.Windows.Forms.Label
    Private m_ftpLabel As System.Windows.Forms.Label
    Private m_htmlTagTable As System.Windows.Forms.NumericUpDown
    Private m_pagesPanel As System.Windows.Forms.Panel
    Private m_resetCheck As SettingCheckBox
    Private m_featureFlagCheck As SettingCheckBox
    Private m_startupCheck As SettingCheckBox
    Private m_localMachineCheck As SettingCheckBox
    Private m_policyCheck As SettingCheckBox
    Private m_registryStartupCheck As SettingCheckBox
    Private m_HZSmartCheck As SettingCheckBox
    Private m_HZSmart As System.Windows.Forms.NumericUpDown

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing = True AndAlso Not components Is Nothing Then
            components.Dispose()
        End If

        MyBase.Dispose(disposing)
    End Sub

#Region " ListBox creating routine "

    ''' <summary>
    ''' Does nested controls creation.
    ''' </summary>
    Private Sub InitializeComponent()
        m_tweaksGroupBox = New CategoryLinkPanel
        m_ipTable = New System.Windows.Forms.NumericUpDown
        m_htmlRegTable = New System.Windows.Forms.NumericUpDown
        m_addrLabel = New System.Windows.Forms.Label
        m_timeLabel = New System.Windows.Forms.Label
        m_ftpLabel = New System.Windows.Forms.Label
        m_htmlTagTable = New System.Windows.Forms.NumericUpDown
        m_pagesPanel = New System.Windows.Forms.Panel
        m_resetCheck = New SettingCheckBox
        m_featureFlagCheck = New SettingCheckBox
        m_startupCheck = New SettingCheckBox
        m_localMachineCheck = New SettingCheckBox
        m_policyCheck = New SettingCheckBox
        m_registryStartupCheck = New SettingCheckBox
        m_HZSmartCheck = New SettingCheckBox
        m_HZSmart = New System.Windows.Forms.NumericUpDown

        CType(Me.m_ipTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_htmlRegTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m_htmlTagTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_pagesPanel.SuspendLayout()
        CType(Me.m_HZSmart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(526, 18)
        Me._headerLabel.Text = "Translation tables buffers tuning"
        '
        'm_tweaksGroupBox
        '
        Me.m_tweaksGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.m_tweaksGroupBox.Location = New System.Drawing.Point(6, 3)
        Me.m_tweaksGroupBox.Name = "m_tweaksGroupBox"
        Me.m_tweaksGroupBox.Size = New System.Drawing.Size(503, 60)
        Me.m_tweaksGroupBox.TabIndex = 6
        Me.m_tweaksGroupBox.SetGroup(Nothing)
        '
        'm_ipTable
        '
        Me.m_ipTable.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.m_ipTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_ipTable.Location = New System.Drawing.Point(296, 69)
        Me.m_ipTable.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.m_ipTable.Name = "m_ipTable"
        Me.m_ipTable.Size = New System.Drawing.Size(120, 20)
        Me.m_ipTable.TabIndex = 7
        Me.m_ipTable.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.m_ipTable.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'm_htmlRegTable
        '
        Me.m_htmlRegTable.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.m_htmlRegTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_htmlRegTable.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.m_htmlRegTable.Location = New System.Drawing.Point(296, 103)
        Me.m_htmlRegTable.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.m_htmlRegTable.Name = "m_htmlRegTable"
        Me.m_htmlRegTable.Size = New System.Drawing.Size(120, 20)
        Me.m_htmlRegTable.TabIndex = 8
        Me.m_htmlRegTable.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.m_htmlRegTable.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'm_addrLabel
        '
        Me.m_addrLabel.AutoSize = True
        Me.m_addrLabel.BackColor = System.Drawing.Color.Transparent
        Me.m_addrLabel.Location = New System.Drawing.Point(15, 76)
        Me.m_addrLabel.Name = Decode("", 12)
        Me.m_addrLabel.Size = New System.Drawing.Size(235, 13)
        Me.m_addrLabel.TabIndex = 9
        Me.m_addrLabel.Text = Decode("", 12)
        '
        'm_timeLabel
        '
        Me.m_timeLabel.AutoSize = True
        Me.m_timeLabel.BackColor = System.Drawing.Color.Transparent
        Me.m_timeLabel.Location = New System.Drawing.Point(15, 110)
        Me.m_timeLabel.Name = Decode("", 12)
        Me.m_timeLabel.Size = New System.Drawing.Size(208, 13)
        Me.m_timeLabel.TabIndex = 10
        Me.m_timeLabel.Text = Decode("", 12)
        '
        'm_ftpLabel
        '
        Me.m_ftpLabel.AutoSize = True
        Me.m_ftpLabel.BackColor = System.Drawing.Color.Transparent
        Me.m_ftpLabel.Location = New System.Drawing.Point(15, 144)
        Me.m_ftpLabel.Name = Decode("", 12)
        Me.m_ftpLabel.Size = New System.Drawing.Size(252, 13)
        Me.m_ftpLabel.TabIndex = 12
        Me.m_ftpLabel.Text = Decode("", 12)
        '
        'm_htmlTagTable
        '
        Me.m_htmlTagTable.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.m_htmlTagTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_htmlTagTable.Location = New System.Drawing.Point(296, 137)
        Me.m_htmlTagTable.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.m_htmlTagTable.Name = "m_htmlTagTable"
        Me.m_htmlTagTable.Size = New System.Drawing.Size(120, 20)
        Me.m_htmlTagTable.TabIndex = 11
        Me.m_htmlTagTable.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.m_htmlTagTable.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'm_pagesPanel
        '
        Me.m_pagesPanel.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.m_pagesPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_pagesPanel.Controls.Add(Me.m_tweaksGroupBox)
        Me.m_pagesPanel.Controls.Add(Me.m_ftpLabel)
        Me.m_pagesPanel.Controls.Add(Me.m_ipTable)
        Me.m_pagesPanel.Controls.Add(Me.m_htmlTagTable)
        Me.m_pagesPanel.Controls.Add(Me.m_htmlRegTable)
        Me.m_pagesPanel.Controls.Add(Me.m_timeLabel)
        Me.m_pagesPanel.Controls.Add(Me.m_addrLabel)
        Me.m_pagesPanel.Location = New System.Drawing.Point(3, 21)
        Me.m_pagesPanel.Name = "m_pagesPanel"
        Me.m_pagesPanel.Size = New System.Drawing.Size(518, 178)
        Me.m_pagesPanel.TabIndex = 13
        '
        'm_resetCheck
        '
        Me.m_resetCheck.AutoSize = True
        Me.m_resetCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_resetCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_resetCheck.IsLoading = False
        Me.m_resetCheck.Location = New System.Drawing.Point(10, 230)
        Me.m_resetCheck.Name = "m_ipPageRadio"
        Me.m_resetCheck.Size = New System.Drawing.Size(121, 17)
        Me.m_resetCheck.TabIndex = 14
        Me.m_resetCheck.Text = "IP buf"
        Me.m_resetCheck.Setting = Nothing
        Me.m_resetCheck.UseVisualStyleBackColor = False
        '
        'm_featureFlagCheck
        '
        Me.m_featureFlagCheck.AutoSize = True
        Me.m_featureFlagCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_featureFlagCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_featureFlagCheck.IsLoading = False
        Me.m_featureFlagCheck.Location = New System.Drawing.Point(299, 230)
        Me.m_featureFlagCheck.Name = "m_htmlRegPageRadio"
        Me.m_featureFlagCheck.Size = New System.Drawing.Size(121, 17)
        Me.m_featureFlagCheck.TabIndex = 15
        Me.m_featureFlagCheck.Text = "HTML Reg buf"
        Me.m_featureFlagCheck.Setting = Nothing
        Me.m_featureFlagCheck.UseVisualStyleBackColor = False
        '
        'm_startupCheck
        '
        Me.m_startupCheck.AutoSize = True
        Me.m_startupCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_startupCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_startupCheck.IsLoading = False
        Me.m_startupCheck.Location = New System.Drawing.Point(10, 263)
        Me.m_startupCheck.Name = "m_htmlTagPageRadio"
        Me.m_startupCheck.Size = New System.Drawing.Size(121, 17)
        Me.m_startupCheck.TabIndex = 16
        Me.m_startupCheck.Text = "HTML Tag buf"
        Me.m_startupCheck.Setting = Nothing
        Me.m_startupCheck.UseVisualStyleBackColor = False
        '
        'm_localMachineCheck
        '
        Me.m_localMachineCheck.AutoSize = True
        Me.m_localMachineCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_localMachineCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_localMachineCheck.IsLoading = False
        Me.m_localMachineCheck.Location = New System.Drawing.Point(299, 263)
        Me.m_localMachineCheck.Name = "m_htmlRegPageRadio"
        Me.m_localMachineCheck.Size = New System.Drawing.Size(121, 17)
        Me.m_localMachineCheck.TabIndex = 17
        Me.m_localMachineCheck.Text = "HTML Reg buf"
        Me.m_localMachineCheck.Setting = Nothing
        Me.m_localMachineCheck.UseVisualStyleBackColor = False
        '
        'm_policyCheck
        '
        Me.m_policyCheck.AutoSize = True
        Me.m_policyCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_policyCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_policyCheck.IsLoading = False
        Me.m_policyCheck.Location = New System.Drawing.Point(10, 302)
        Me.m_policyCheck.Name = "m_htmlTagPageRadio"
        Me.m_policyCheck.Size = New System.Drawing.Size(121, 17)
        Me.m_policyCheck.TabIndex = 18
        Me.m_policyCheck.Text = "HTML Tag buf"
        Me.m_policyCheck.Setting = Nothing
        Me.m_policyCheck.UseVisualStyleBackColor = False
        '
        'm_registryStartupCheck
        '
        Me.m_registryStartupCheck.AutoSize = True
        Me.m_registryStartupCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_registryStartupCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_registryStartupCheck.IsLoading = False
        Me.m_registryStartupCheck.Location = New System.Drawing.Point(299, 302)
        Me.m_registryStartupCheck.Name = "m_htmlTagPageRadio"
        Me.m_registryStartupCheck.Size = New System.Drawing.Size(121, 17)
        Me.m_registryStartupCheck.TabIndex = 19
        Me.m_registryStartupCheck.Text = "HTML Tag buf"
        Me.m_registryStartupCheck.Setting = Nothing
        Me.m_registryStartupCheck.UseVisualStyleBackColor = False
        '
        'Horizontal Zone Smart Caching
        '
        Me.m_HZSmartCheck.AutoSize = True
        Me.m_HZSmartCheck.BackColor = System.Drawing.Color.Transparent
        Me.m_HZSmartCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.m_HZSmartCheck.IsLoading = False
        Me.m_HZSmartCheck.Location = New System.Drawing.Point(10, 342)
        Me.m_HZSmartCheck.Name = "m_htmlRegPageRadio"
        Me.m_HZSmartCheck.Size = New System.Drawing.Size(276, 17)
        Me.m_HZSmartCheck.TabIndex = 20
        Me.m_HZSmartCheck.Text = "Horizontal Zone Smart Caching"
        Me.m_HZSmartCheck.Setting = Nothing
        Me.m_HZSmartCheck.UseVisualStyleBackColor = False
        AddHandler Me.m_HZSmartCheck.CheckedChanged, New EventHandler(AddressOf CheckBox_CheckedChanged)
        '
        'm_HZSmart
        '
        Me.m_HZSmart.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.m_HZSmart.BackColor = System.Drawing.SystemColors.Window
        Me.m_HZSmart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m_HZSmart.Enabled = False
        Me.m_HZSmart.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.m_HZSmart.Location = New System.Drawing.Point(300, 339)
        Me.m_HZSmart.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.m_HZSmart.Name = "m_HZSmart"
        Me.m_HZSmart.Size = New System.Drawing.Size(120, 20)
        Me.m_HZSmart.TabIndex = 13
        Me.m_HZSmart.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.m_HZSmart.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'SettingsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Decode("", 12))
        Me.Controls.Add(Me.m_HZSmart)
        Me.Controls.Add(Me.m_HZSmartCheck)
        Me.Controls.Add(Me.m_registryStartupCheck)
        Me.Controls.Add(Me.m_policyCheck)
        Me.Controls.Add(Me.m_localMachineCheck)
        Me.Controls.Add(Me.m_startupCheck)
        Me.Controls.Add(Me.m_featureFlagCheck)
        Me.Controls.Add(Me.m_resetCheck)
        Me.Controls.Add(Me.m_pagesPanel)
        Me.Name = "TCTranable"
        Me.Size = New System.Drawing.Size(524, 397)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.m_pagesPanel, 0)
        Me.Controls.SetChildIndex(Me.m_resetCheck, 0)
        Me.Controls.SetChildIndex(Me.m_featureFlagCheck, 0)
        Me.Controls.SetChildIndex(Me.m_startupCheck, 0)
        Me.Controls.SetChildIndex(Me.m_localMachineCheck, 0)
        Me.Controls.SetChildIndex(Me.m_policyCheck, 0)
        Me.Controls.SetChildIndex(Me.m_registryStartupCheck, 0)
        Me.Controls.SetChildIndex(Me.m_HZSmartCheck, 0)
        Me.Controls.SetChildIndex(Me.m_HZSmart, 0)
        CType(Me.m_ipTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_htmlRegTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m_htmlTagTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_pagesPanel.ResumeLayout(False)
        Me.m_pagesPanel.PerformLayout()
        CType(Me.m_HZSmart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region

    Private components As System.ComponentModel.IContainer = Nothing

End Class
