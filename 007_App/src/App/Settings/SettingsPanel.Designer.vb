Namespace App.Settings
Partial Class SettingsPanel
    Inherits OptionsPanelBase


    '''<summary>
    '''Uživatelem definovaný destruktor nahrazující metodu Dispose třídu základny, která slouží k uklizení komponenty.
    '''</summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vyžadováno objektem Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Poznámka: následující procedura je vyžadována objektem Windows Form Designer
    'Může být modifikována pomocí objektu Windows Form Designer.  
    'Neupravovat pomocí editoru kódu.
    Private Sub InitializeComponent()
        modeLinks = New ItemLinkPanel
        numKeyLength = New System.Windows.Forms.NumericUpDown
        numSliderSteps = New System.Windows.Forms.NumericUpDown
        lblKeyLength = New System.Windows.Forms.Label
        lblSliderSteps = New System.Windows.Forms.Label
        lblMessageTime = New System.Windows.Forms.Label
        numMessageTime = New System.Windows.Forms.NumericUpDown
        pnlValues = New System.Windows.Forms.Panel
        chkTabs = New SettingCheckBox
        chkStartup = New SettingCheckBox
        chkLog = New SettingCheckBox
        chkMachineFlag = New SettingCheckBox
        chkBrowser = New SettingCheckBox
        chkFirstRow = New SettingCheckBox
        chkCustomSize = New SettingCheckBox
        numCustomSize = New System.Windows.Forms.NumericUpDown
        CType(Me.numKeyLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSliderSteps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMessageTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlValues.SuspendLayout()
        CType(Me.numCustomSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptionLabel
        '
        Me.CaptionLabel.Location = New System.Drawing.Point(0, 0)
        Me.CaptionLabel.Size = New System.Drawing.Size(526, 18)
        Me.CaptionLabel.Text = Literals.PanelTitle()
        '
        'modeLinks
        '
        Me.modeLinks.BackColor = System.Drawing.Color.Transparent
        Me.modeLinks.Location = New System.Drawing.Point(6, 3)
        Me.modeLinks.Name = Literals.ModeLinksName()
        Me.modeLinks.Size = New System.Drawing.Size(503, 60)
        Me.modeLinks.TabIndex = 6
        Me.modeLinks.SetSource(Nothing)
        '
        'numKeyLength
        '
        Me.numKeyLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numKeyLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numKeyLength.Location = New System.Drawing.Point(296, 69)
        Me.numKeyLength.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numKeyLength.Name = Literals.KeyLengthBoxName()
        Me.numKeyLength.Size = New System.Drawing.Size(120, 20)
        Me.numKeyLength.TabIndex = 7
        Me.numKeyLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numKeyLength.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'numSliderSteps
        '
        Me.numSliderSteps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numSliderSteps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numSliderSteps.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numSliderSteps.Location = New System.Drawing.Point(296, 103)
        Me.numSliderSteps.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numSliderSteps.Name = Literals.SliderStepsBoxName()
        Me.numSliderSteps.Size = New System.Drawing.Size(120, 20)
        Me.numSliderSteps.TabIndex = 8
        Me.numSliderSteps.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSliderSteps.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'lblKeyLength
        '
        Me.lblKeyLength.AutoSize = True
        Me.lblKeyLength.BackColor = System.Drawing.Color.Transparent
        Me.lblKeyLength.Location = New System.Drawing.Point(15, 76)
        Me.lblKeyLength.Name = Literals.DefaultLabelName()
        Me.lblKeyLength.Size = New System.Drawing.Size(235, 13)
        Me.lblKeyLength.TabIndex = 9
        Me.lblKeyLength.Text = Literals.KeyLengthLabelText()
        '
        'lblSliderSteps
        '
        Me.lblSliderSteps.AutoSize = True
        Me.lblSliderSteps.BackColor = System.Drawing.Color.Transparent
        Me.lblSliderSteps.Location = New System.Drawing.Point(15, 110)
        Me.lblSliderSteps.Name = Literals.SliderStepsLabelName()
        Me.lblSliderSteps.Size = New System.Drawing.Size(208, 13)
        Me.lblSliderSteps.TabIndex = 10
        Me.lblSliderSteps.Text = Literals.SliderStepsLabelText()
        '
        'lblMessageTime
        '
        Me.lblMessageTime.AutoSize = True
        Me.lblMessageTime.BackColor = System.Drawing.Color.Transparent
        Me.lblMessageTime.Location = New System.Drawing.Point(15, 144)
        Me.lblMessageTime.Name = Literals.MessageTimeLabelName()
        Me.lblMessageTime.Size = New System.Drawing.Size(252, 13)
        Me.lblMessageTime.TabIndex = 12
        Me.lblMessageTime.Text = Literals.MessageTimeLabelText()
        '
        'numMessageTime
        '
        Me.numMessageTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numMessageTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numMessageTime.Location = New System.Drawing.Point(296, 137)
        Me.numMessageTime.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numMessageTime.Name = Literals.MessageTimeBoxName()
        Me.numMessageTime.Size = New System.Drawing.Size(120, 20)
        Me.numMessageTime.TabIndex = 11
        Me.numMessageTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numMessageTime.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'pnlValues
        '
        Me.pnlValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlValues.Controls.Add(Me.modeLinks)
        Me.pnlValues.Controls.Add(Me.lblMessageTime)
        Me.pnlValues.Controls.Add(Me.numKeyLength)
        Me.pnlValues.Controls.Add(Me.numMessageTime)
        Me.pnlValues.Controls.Add(Me.numSliderSteps)
        Me.pnlValues.Controls.Add(Me.lblSliderSteps)
        Me.pnlValues.Controls.Add(Me.lblKeyLength)
        Me.pnlValues.Location = New System.Drawing.Point(3, 21)
        Me.pnlValues.Name = Literals.ValuesPanelName()
        Me.pnlValues.Size = New System.Drawing.Size(518, 178)
        Me.pnlValues.TabIndex = 13
        '
        'chkTabs
        '
        Me.chkTabs.AutoSize = True
        Me.chkTabs.BackColor = System.Drawing.Color.Transparent
        Me.chkTabs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTabs.SetHighlighted(False)
        Me.chkTabs.Location = New System.Drawing.Point(10, 230)
        Me.chkTabs.Name = Literals.TabsOptionName()
        Me.chkTabs.Size = New System.Drawing.Size(121, 17)
        Me.chkTabs.TabIndex = 14
        Me.chkTabs.Text = Literals.TabsOptionName()
        Me.chkTabs.SetSource(Nothing)
        Me.chkTabs.UseVisualStyleBackColor = False
        '
        'chkStartup
        '
        Me.chkStartup.AutoSize = True
        Me.chkStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkStartup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStartup.SetHighlighted(False)
        Me.chkStartup.Location = New System.Drawing.Point(299, 230)
        Me.chkStartup.Name = Literals.StartupOptionName()
        Me.chkStartup.Size = New System.Drawing.Size(121, 17)
        Me.chkStartup.TabIndex = 15
        Me.chkStartup.Text = Literals.StartupOptionName()
        Me.chkStartup.SetSource(Nothing)
        Me.chkStartup.UseVisualStyleBackColor = False
        '
        'chkLog
        '
        Me.chkLog.AutoSize = True
        Me.chkLog.BackColor = System.Drawing.Color.Transparent
        Me.chkLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkLog.SetHighlighted(False)
        Me.chkLog.Location = New System.Drawing.Point(10, 263)
        Me.chkLog.Name = Literals.LogOptionName()
        Me.chkLog.Size = New System.Drawing.Size(121, 17)
        Me.chkLog.TabIndex = 16
        Me.chkLog.Text = Literals.LogOptionName()
        Me.chkLog.SetSource(Nothing)
        Me.chkLog.UseVisualStyleBackColor = False
        '
        'chkMachineFlag
        '
        Me.chkMachineFlag.AutoSize = True
        Me.chkMachineFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkMachineFlag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMachineFlag.SetHighlighted(False)
        Me.chkMachineFlag.Location = New System.Drawing.Point(299, 263)
        Me.chkMachineFlag.Name = Literals.MachineFlagOptionName()
        Me.chkMachineFlag.Size = New System.Drawing.Size(121, 17)
        Me.chkMachineFlag.TabIndex = 17
        Me.chkMachineFlag.Text = Literals.MachineFlagOptionName()
        Me.chkMachineFlag.SetSource(Nothing)
        Me.chkMachineFlag.UseVisualStyleBackColor = False
        '
        'chkBrowser
        '
        Me.chkBrowser.AutoSize = True
        Me.chkBrowser.BackColor = System.Drawing.Color.Transparent
        Me.chkBrowser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBrowser.SetHighlighted(False)
        Me.chkBrowser.Location = New System.Drawing.Point(10, 302)
        Me.chkBrowser.Name = Literals.BrowserOptionName()
        Me.chkBrowser.Size = New System.Drawing.Size(121, 17)
        Me.chkBrowser.TabIndex = 18
        Me.chkBrowser.Text = Literals.BrowserOptionName()
        Me.chkBrowser.SetSource(Nothing)
        Me.chkBrowser.UseVisualStyleBackColor = False
        '
        'chkFirstRow
        '
        Me.chkFirstRow.AutoSize = True
        Me.chkFirstRow.BackColor = System.Drawing.Color.Transparent
        Me.chkFirstRow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFirstRow.SetHighlighted(False)
        Me.chkFirstRow.Location = New System.Drawing.Point(299, 302)
        Me.chkFirstRow.Name = Literals.FirstRowOptionName()
        Me.chkFirstRow.Size = New System.Drawing.Size(121, 17)
        Me.chkFirstRow.TabIndex = 19
        Me.chkFirstRow.Text = Literals.FirstRowOptionName()
        Me.chkFirstRow.SetSource(Nothing)
        Me.chkFirstRow.UseVisualStyleBackColor = False
        '
        'chkCustomSize
        '
        Me.chkCustomSize.AutoSize = True
        Me.chkCustomSize.BackColor = System.Drawing.Color.Transparent
        Me.chkCustomSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCustomSize.SetHighlighted(False)
        Me.chkCustomSize.Location = New System.Drawing.Point(10, 342)
        Me.chkCustomSize.Name = Literals.CustomSizeOptionName()
        Me.chkCustomSize.Size = New System.Drawing.Size(276, 17)
        Me.chkCustomSize.TabIndex = 20
        Me.chkCustomSize.Text = Literals.CustomSizeOptionText()
        Me.chkCustomSize.SetSource(Nothing)
        Me.chkCustomSize.UseVisualStyleBackColor = False
        AddHandler Me.chkCustomSize.CheckedChanged, AddressOf Me.OnCustomSizeCheckedChanged
        '
        'numCustomSize
        '
        Me.numCustomSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.numCustomSize.BackColor = System.Drawing.SystemColors.Window
        Me.numCustomSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numCustomSize.Enabled = False
        Me.numCustomSize.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numCustomSize.Location = New System.Drawing.Point(300, 339)
        Me.numCustomSize.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.numCustomSize.Name = Literals.CustomSizeBoxName()
        Me.numCustomSize.Size = New System.Drawing.Size(120, 20)
        Me.numCustomSize.TabIndex = 13
        Me.numCustomSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCustomSize.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'SettingsPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitleKey(Literals.PanelTitle())
        Me.Controls.Add(Me.numCustomSize)
        Me.Controls.Add(Me.chkCustomSize)
        Me.Controls.Add(Me.chkFirstRow)
        Me.Controls.Add(Me.chkBrowser)
        Me.Controls.Add(Me.chkMachineFlag)
        Me.Controls.Add(Me.chkLog)
        Me.Controls.Add(Me.chkStartup)
        Me.Controls.Add(Me.chkTabs)
        Me.Controls.Add(Me.pnlValues)
        Me.Name = Literals.SettingsPanelName()
        Me.Size = New System.Drawing.Size(524, 397)
        Me.Controls.SetChildIndex(Me.CaptionLabel, 0)
        Me.Controls.SetChildIndex(Me.pnlValues, 0)
        Me.Controls.SetChildIndex(Me.chkTabs, 0)
        Me.Controls.SetChildIndex(Me.chkStartup, 0)
        Me.Controls.SetChildIndex(Me.chkLog, 0)
        Me.Controls.SetChildIndex(Me.chkMachineFlag, 0)
        Me.Controls.SetChildIndex(Me.chkBrowser, 0)
        Me.Controls.SetChildIndex(Me.chkFirstRow, 0)
        Me.Controls.SetChildIndex(Me.chkCustomSize, 0)
        Me.Controls.SetChildIndex(Me.numCustomSize, 0)
        CType(Me.numKeyLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSliderSteps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMessageTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlValues.ResumeLayout(False)
        Me.pnlValues.PerformLayout()
        CType(Me.numCustomSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private modeLinks As ItemLinkPanel
    Private numKeyLength As System.Windows.Forms.NumericUpDown
    Private numSliderSteps As System.Windows.Forms.NumericUpDown
    Private lblKeyLength As System.Windows.Forms.Label
    Private lblSliderSteps As System.Windows.Forms.Label
    Private lblMessageTime As System.Windows.Forms.Label
    Private numMessageTime As System.Windows.Forms.NumericUpDown
    Private pnlValues As System.Windows.Forms.Panel
    Private chkTabs As SettingCheckBox
    Private chkStartup As SettingCheckBox
    Private chkLog As SettingCheckBox
    Private chkMachineFlag As SettingCheckBox
    Private chkBrowser As SettingCheckBox
    Private chkFirstRow As SettingCheckBox
    Private chkCustomSize As SettingCheckBox
    Private numCustomSize As System.Windows.Forms.NumericUpDown
End Class
End Namespace
