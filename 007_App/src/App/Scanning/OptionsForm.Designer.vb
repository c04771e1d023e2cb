Namespace App.Scanning

    Partial Public Class OptionsForm

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer = Nothing

        Private Sub InitializeComponent()
            Me.presetPanel = New CheckListPanel()
            Me.numericPrimary = New System.Windows.Forms.NumericUpDown()
            Me.numericSecondary = New System.Windows.Forms.NumericUpDown()
            Me.labelPrimary = New System.Windows.Forms.Label()
            Me.labelSecondary = New System.Windows.Forms.Label()
            Me.labelDelay = New System.Windows.Forms.Label()
            Me.numericDelay = New System.Windows.Forms.NumericUpDown()
            Me.panelValues = New System.Windows.Forms.Panel()
            Me.checkOption1 = New OptionCheckBox()
            Me.checkOption2 = New OptionCheckBox()
            Me.checkOption3 = New OptionCheckBox()
            Me.checkOption4 = New OptionCheckBox()
            Me.checkOption5 = New OptionCheckBox()
            Me.checkOption6 = New OptionCheckBox()
            Me.checkCustomValue = New OptionCheckBox()
            Me.numericCustomValue = New System.Windows.Forms.NumericUpDown()
            CType(Me.numericPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.numericSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.numericDelay, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.panelValues.SuspendLayout()
            CType(Me.numericCustomValue, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'Caption
            '
            Me.Caption.Location = New System.Drawing.Point(0, 0)
            Me.Caption.Size = New System.Drawing.Size(526, 18)
            Me.Caption.Text = ResourceText.cfd()
            '
            'presetPanel
            '
            Me.presetPanel.BackColor = System.Drawing.Color.Transparent
            Me.presetPanel.Location = New System.Drawing.Point(6, 3)
            Me.presetPanel.Name = ResourceText.cfe()
            Me.presetPanel.Size = New System.Drawing.Size(503, 60)
            Me.presetPanel.TabIndex = 6
            Me.presetPanel.Group = Nothing
            '
            'numericPrimary
            '
            Me.numericPrimary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.numericPrimary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.numericPrimary.Location = New System.Drawing.Point(296, 69)
            Me.numericPrimary.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
            Me.numericPrimary.Name = ResourceText.cff()
            Me.numericPrimary.Size = New System.Drawing.Size(120, 20)
            Me.numericPrimary.TabIndex = 7
            Me.numericPrimary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.numericPrimary.Value = New Decimal(New Integer() {1500, 0, 0, 0})
            '
            'numericSecondary
            '
            Me.numericSecondary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.numericSecondary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.numericSecondary.Increment = New Decimal(New Integer() {8, 0, 0, 0})
            Me.numericSecondary.Location = New System.Drawing.Point(296, 103)
            Me.numericSecondary.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
            Me.numericSecondary.Name = ResourceText.cfg()
            Me.numericSecondary.Size = New System.Drawing.Size(120, 20)
            Me.numericSecondary.TabIndex = 8
            Me.numericSecondary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.numericSecondary.Value = New Decimal(New Integer() {32, 0, 0, 0})
            '
            'labelPrimary
            '
            Me.labelPrimary.AutoSize = True
            Me.labelPrimary.BackColor = System.Drawing.Color.Transparent
            Me.labelPrimary.Location = New System.Drawing.Point(15, 76)
            Me.labelPrimary.Name = ResourceText.buz()
            Me.labelPrimary.Size = New System.Drawing.Size(235, 13)
            Me.labelPrimary.TabIndex = 9
            Me.labelPrimary.Text = ResourceText.cfh()
            '
            'labelSecondary
            '
            Me.labelSecondary.AutoSize = True
            Me.labelSecondary.BackColor = System.Drawing.Color.Transparent
            Me.labelSecondary.Location = New System.Drawing.Point(15, 110)
            Me.labelSecondary.Name = ResourceText.bvb()
            Me.labelSecondary.Size = New System.Drawing.Size(208, 13)
            Me.labelSecondary.TabIndex = 10
            Me.labelSecondary.Text = ResourceText.cfi()
            '
            'labelDelay
            '
            Me.labelDelay.AutoSize = True
            Me.labelDelay.BackColor = System.Drawing.Color.Transparent
            Me.labelDelay.Location = New System.Drawing.Point(15, 144)
            Me.labelDelay.Name = ResourceText.bvh()
            Me.labelDelay.Size = New System.Drawing.Size(252, 13)
            Me.labelDelay.TabIndex = 12
            Me.labelDelay.Text = ResourceText.cfj()
            '
            'numericDelay
            '
            Me.numericDelay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.numericDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.numericDelay.Location = New System.Drawing.Point(296, 137)
            Me.numericDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
            Me.numericDelay.Name = ResourceText.cfk()
            Me.numericDelay.Size = New System.Drawing.Size(120, 20)
            Me.numericDelay.TabIndex = 11
            Me.numericDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.numericDelay.Value = New Decimal(New Integer() {1000, 0, 0, 0})
            '
            'panelValues
            '
            Me.panelValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.panelValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.panelValues.Controls.Add(Me.presetPanel)
            Me.panelValues.Controls.Add(Me.labelDelay)
            Me.panelValues.Controls.Add(Me.numericPrimary)
            Me.panelValues.Controls.Add(Me.numericDelay)
            Me.panelValues.Controls.Add(Me.numericSecondary)
            Me.panelValues.Controls.Add(Me.labelSecondary)
            Me.panelValues.Controls.Add(Me.labelPrimary)
            Me.panelValues.Location = New System.Drawing.Point(3, 21)
            Me.panelValues.Name = ResourceText.cfl()
            Me.panelValues.Size = New System.Drawing.Size(518, 178)
            Me.panelValues.TabIndex = 13
            '
            'checkOption1
            '
            Me.checkOption1.AutoSize = True
            Me.checkOption1.BackColor = System.Drawing.Color.Transparent
            Me.checkOption1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkOption1.UseAsyncLoad = False
            Me.checkOption1.Location = New System.Drawing.Point(10, 230)
            Me.checkOption1.Name = ResourceText.bvv()
            Me.checkOption1.Size = New System.Drawing.Size(121, 17)
            Me.checkOption1.TabIndex = 14
            Me.checkOption1.Text = ResourceText.bvv()
            Me.checkOption1.Source = Nothing
            Me.checkOption1.UseVisualStyleBackColor = False
            '
            'checkOption2
            '
            Me.checkOption2.AutoSize = True
            Me.checkOption2.BackColor = System.Drawing.Color.Transparent
            Me.checkOption2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkOption2.UseAsyncLoad = False
            Me.checkOption2.Location = New System.Drawing.Point(299, 230)
            Me.checkOption2.Name = ResourceText.bvw()
            Me.checkOption2.Size = New System.Drawing.Size(121, 17)
            Me.checkOption2.TabIndex = 15
            Me.checkOption2.Text = ResourceText.bvw()
            Me.checkOption2.Source = Nothing
            Me.checkOption2.UseVisualStyleBackColor = False
            '
            'checkOption3
            '
            Me.checkOption3.AutoSize = True
            Me.checkOption3.BackColor = System.Drawing.Color.Transparent
            Me.checkOption3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkOption3.UseAsyncLoad = False
            Me.checkOption3.Location = New System.Drawing.Point(10, 263)
            Me.checkOption3.Name = ResourceText.bvx()
            Me.checkOption3.Size = New System.Drawing.Size(121, 17)
            Me.checkOption3.TabIndex = 16
            Me.checkOption3.Text = ResourceText.bvx()
            Me.checkOption3.Source = Nothing
            Me.checkOption3.UseVisualStyleBackColor = False
            '
            'checkOption4
            '
            Me.checkOption4.AutoSize = True
            Me.checkOption4.BackColor = System.Drawing.Color.Transparent
            Me.checkOption4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkOption4.UseAsyncLoad = False
            Me.checkOption4.Location = New System.Drawing.Point(299, 263)
            Me.checkOption4.Name = ResourceText.bvy()
            Me.checkOption4.Size = New System.Drawing.Size(121, 17)
            Me.checkOption4.TabIndex = 17
            Me.checkOption4.Text = ResourceText.bvy()
            Me.checkOption4.Source = Nothing
            Me.checkOption4.UseVisualStyleBackColor = False
            '
            'checkOption5
            '
            Me.checkOption5.AutoSize = True
            Me.checkOption5.BackColor = System.Drawing.Color.Transparent
            Me.checkOption5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkOption5.UseAsyncLoad = False
            Me.checkOption5.Location = New System.Drawing.Point(10, 302)
            Me.checkOption5.Name = ResourceText.cea()
            Me.checkOption5.Size = New System.Drawing.Size(121, 17)
            Me.checkOption5.TabIndex = 18
            Me.checkOption5.Text = ResourceText.cea()
            Me.checkOption5.Source = Nothing
            Me.checkOption5.UseVisualStyleBackColor = False
            '
            'checkOption6
            '
            Me.checkOption6.AutoSize = True
            Me.checkOption6.BackColor = System.Drawing.Color.Transparent
            Me.checkOption6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkOption6.UseAsyncLoad = False
            Me.checkOption6.Location = New System.Drawing.Point(299, 302)
            Me.checkOption6.Name = ResourceText.ceb()
            Me.checkOption6.Size = New System.Drawing.Size(121, 17)
            Me.checkOption6.TabIndex = 19
            Me.checkOption6.Text = ResourceText.ceb()
            Me.checkOption6.Source = Nothing
            Me.checkOption6.UseVisualStyleBackColor = False
            '
            'checkCustomValue
            '
            Me.checkCustomValue.AutoSize = True
            Me.checkCustomValue.BackColor = System.Drawing.Color.Transparent
            Me.checkCustomValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.checkCustomValue.UseAsyncLoad = False
            Me.checkCustomValue.Location = New System.Drawing.Point(10, 342)
            Me.checkCustomValue.Name = ResourceText.cfm()
            Me.checkCustomValue.Size = New System.Drawing.Size(276, 17)
            Me.checkCustomValue.TabIndex = 20
            Me.checkCustomValue.Text = ResourceText.cfn()
            Me.checkCustomValue.Source = Nothing
            Me.checkCustomValue.UseVisualStyleBackColor = False
            AddHandler Me.checkCustomValue.CheckedChanged, AddressOf Me.checkCustomValue_CheckedChanged
            '
            'numericCustomValue
            '
            Me.numericCustomValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.numericCustomValue.BackColor = System.Drawing.SystemColors.Window
            Me.numericCustomValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.numericCustomValue.Enabled = False
            Me.numericCustomValue.Increment = New Decimal(New Integer() {8, 0, 0, 0})
            Me.numericCustomValue.Location = New System.Drawing.Point(300, 339)
            Me.numericCustomValue.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
            Me.numericCustomValue.Name = ResourceText.cfo()
            Me.numericCustomValue.Size = New System.Drawing.Size(120, 20)
            Me.numericCustomValue.TabIndex = 13
            Me.numericCustomValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.numericCustomValue.Value = New Decimal(New Integer() {32, 0, 0, 0})
            '
            'OptionsForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.SetTitle(ResourceText.cfd())
            Me.Controls.Add(Me.numericCustomValue)
            Me.Controls.Add(Me.checkCustomValue)
            Me.Controls.Add(Me.checkOption6)
            Me.Controls.Add(Me.checkOption5)
            Me.Controls.Add(Me.checkOption4)
            Me.Controls.Add(Me.checkOption3)
            Me.Controls.Add(Me.checkOption2)
            Me.Controls.Add(Me.checkOption1)
            Me.Controls.Add(Me.panelValues)
            Me.Name = ResourceText.cfp()
            Me.Size = New System.Drawing.Size(524, 397)
            Me.Controls.SetChildIndex(Me.Caption, 0)
            Me.Controls.SetChildIndex(Me.panelValues, 0)
            Me.Controls.SetChildIndex(Me.checkOption1, 0)
            Me.Controls.SetChildIndex(Me.checkOption2, 0)
            Me.Controls.SetChildIndex(Me.checkOption3, 0)
            Me.Controls.SetChildIndex(Me.checkOption4, 0)
            Me.Controls.SetChildIndex(Me.checkOption5, 0)
            Me.Controls.SetChildIndex(Me.checkOption6, 0)
            Me.Controls.SetChildIndex(Me.checkCustomValue, 0)
            Me.Controls.SetChildIndex(Me.numericCustomValue, 0)
            CType(Me.numericPrimary, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.numericSecondary, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.numericDelay, System.ComponentModel.ISupportInitialize).EndInit()
            Me.panelValues.ResumeLayout(False)
            Me.panelValues.PerformLayout()
            CType(Me.numericCustomValue, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Private presetPanel As CheckListPanel
        Private numericPrimary As System.Windows.Forms.NumericUpDown
        Private numericSecondary As System.Windows.Forms.NumericUpDown
        Private labelPrimary As System.Windows.Forms.Label
        Private labelSecondary As System.Windows.Forms.Label
        Private labelDelay As System.Windows.Forms.Label
        Private numericDelay As System.Windows.Forms.NumericUpDown
        Private panelValues As System.Windows.Forms.Panel
        Private checkOption1 As OptionCheckBox
        Private checkOption2 As OptionCheckBox
        Private checkOption3 As OptionCheckBox
        Private checkOption4 As OptionCheckBox
        Private checkOption5 As OptionCheckBox
        Private checkOption6 As OptionCheckBox
        Private checkCustomValue As OptionCheckBox
        Private numericCustomValue As System.Windows.Forms.NumericUpDown

    End Class

End Namespace
