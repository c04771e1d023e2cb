Namespace App.Views
Partial Class ColorSchemeForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.closeLink = New System.Windows.Forms.LinkLabel
        Me.brightnessSlider = New Global.Controls.RangeSelector
        Me.brightnessToggle = New Global.Controls.ItemCheckBox
        Me.saturationSlider = New Global.Controls.RangeSelector
        Me.saturationToggle = New Global.Controls.ItemCheckBox
        Me.hueSlider = New Global.Controls.RangeSelector
        Me.hueToggle = New Global.Controls.ItemCheckBox
        Me.widthSlider = New Global.Controls.RangeSelector
        Me.widthToggle = New Global.Controls.ItemCheckBox
        Me.SuspendLayout()
        Me.SuspendLayout()
        Me.Controls.Add(Me.brightnessSlider)
        Me.Controls.Add(Me.brightnessToggle)
        Me.Controls.Add(Me.saturationSlider)
        Me.Controls.Add(Me.saturationToggle)
        Me.Controls.Add(Me.hueSlider)
        Me.Controls.Add(Me.hueToggle)
        Me.Controls.Add(Me.closeLink)
        Me.Controls.Add(Me.widthSlider)
        Me.Controls.Add(Me.widthToggle)
        Me.Size = New System.Drawing.Size(573, 319)
        '
        'closeLink
        '
        Me.closeLink.AutoSize = True
        Me.closeLink.Location = New System.Drawing.Point(264, 298)
        Me.closeLink.Name = ResourceText.CloseLinkName()
        Me.closeLink.Size = New System.Drawing.Size(33, 13)
        Me.closeLink.TabIndex = 2
        Me.closeLink.TabStop = True
        Me.closeLink.Text = ResourceText.CloseLinkText()
        '
        'brightnessSlider
        '
        Me.brightnessSlider.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.brightnessSlider.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.brightnessSlider.Location = New System.Drawing.Point(11, 248)
        Me.brightnessSlider.Name = ResourceText.BrightnessSliderName()
        Me.brightnessSlider.Size = New System.Drawing.Size(549, 29)
        Me.brightnessSlider.TabIndex = 8
        Me.brightnessSlider.LoadRange(Nothing)
        '
        'brightnessToggle
        '
        Me.brightnessToggle.AutoSize = True
        Me.brightnessToggle.BackColor = System.Drawing.Color.Transparent
        Me.brightnessToggle.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.brightnessToggle.SetUseBackgroundLoad(False)
        Me.brightnessToggle.Location = New System.Drawing.Point(15, 225)
        Me.brightnessToggle.Name = ResourceText.BrightnessToggleName()
        Me.brightnessToggle.Size = New System.Drawing.Size(121, 17)
        Me.brightnessToggle.TabIndex = 7
        Me.brightnessToggle.Text = ResourceText.BrightnessToggleName()
        Me.brightnessToggle.SetItem(Nothing)
        Me.brightnessToggle.SetValidateOnChange(True)
        '
        'saturationSlider
        '
        Me.saturationSlider.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.saturationSlider.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.saturationSlider.Location = New System.Drawing.Point(11, 183)
        Me.saturationSlider.Name = ResourceText.SaturationSliderName()
        Me.saturationSlider.Size = New System.Drawing.Size(549, 29)
        Me.saturationSlider.TabIndex = 6
        Me.saturationSlider.LoadRange(Nothing)
        '
        'saturationToggle
        '
        Me.saturationToggle.AutoSize = True
        Me.saturationToggle.BackColor = System.Drawing.Color.Transparent
        Me.saturationToggle.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.saturationToggle.SetUseBackgroundLoad(False)
        Me.saturationToggle.Location = New System.Drawing.Point(15, 160)
        Me.saturationToggle.Name = ResourceText.SaturationToggleName()
        Me.saturationToggle.Size = New System.Drawing.Size(121, 17)
        Me.saturationToggle.TabIndex = 5
        Me.saturationToggle.Text = ResourceText.SaturationToggleName()
        Me.saturationToggle.SetItem(Nothing)
        Me.saturationToggle.SetValidateOnChange(True)
        '
        'hueSlider
        '
        Me.hueSlider.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.hueSlider.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.hueSlider.Location = New System.Drawing.Point(11, 118)
        Me.hueSlider.Name = ResourceText.HueSliderName()
        Me.hueSlider.Size = New System.Drawing.Size(549, 29)
        Me.hueSlider.TabIndex = 4
        Me.hueSlider.LoadRange(Nothing)
        '
        'hueToggle
        '
        Me.hueToggle.AutoSize = True
        Me.hueToggle.BackColor = System.Drawing.Color.Transparent
        Me.hueToggle.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.hueToggle.SetUseBackgroundLoad(False)
        Me.hueToggle.Location = New System.Drawing.Point(15, 95)
        Me.hueToggle.Name = ResourceText.HueToggleName()
        Me.hueToggle.Size = New System.Drawing.Size(121, 17)
        Me.hueToggle.TabIndex = 3
        Me.hueToggle.Text = ResourceText.HueToggleName()
        Me.hueToggle.SetItem(Nothing)
        Me.hueToggle.SetValidateOnChange(True)
        '
        'widthSlider
        '
        Me.widthSlider.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.widthSlider.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.widthSlider.Location = New System.Drawing.Point(11, 53)
        Me.widthSlider.Name = ResourceText.WidthSliderName()
        Me.widthSlider.Size = New System.Drawing.Size(549, 29)
        Me.widthSlider.TabIndex = 1
        Me.widthSlider.LoadRange(Nothing)
        '
        'widthToggle
        '
        Me.widthToggle.AutoSize = True
        Me.widthToggle.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.widthToggle.SetButtonStyle(System.Windows.Forms.FlatStyle.System)
        Me.widthToggle.SetUseBackgroundLoad(False)
        Me.widthToggle.Location = New System.Drawing.Point(15, 30)
        Me.widthToggle.Name = ResourceText.WidthToggleName()
        Me.widthToggle.Size = New System.Drawing.Size(121, 17)
        Me.widthToggle.TabIndex = 0
        Me.widthToggle.Text = ResourceText.WidthToggleName()
        Me.widthToggle.SetItem(Nothing)
        Me.widthToggle.SetValidateOnChange(True)
        '
        'ColorSchemeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(573, 319)
        Me.Name = ResourceText.ColorSchemeFormName()
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceText.ColorSchemeFormTitle()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents closeLink As System.Windows.Forms.LinkLabel
    Private brightnessSlider As Global.Controls.RangeSelector
    Private brightnessToggle As Global.Controls.ItemCheckBox
    Private saturationSlider As Global.Controls.RangeSelector
    Private saturationToggle As Global.Controls.ItemCheckBox
    Private hueSlider As Global.Controls.RangeSelector
    Private hueToggle As Global.Controls.ItemCheckBox
    Private widthSlider As Global.Controls.RangeSelector
    Private widthToggle As Global.Controls.ItemCheckBox
End Class
End Namespace
