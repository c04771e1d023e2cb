' Settings page that loads stored tuning values into numeric boxes, offers two presets that fill
' in fixed primary and secondary values, and writes the boxes back on SaveSettings. The preset
' panel lists both presets as links; each preset's selected handler clears the other preset and
' sets the numbers. Six check boxes are bound to separate flag sources, and the custom value is
' only saved while its check box is checked.
Namespace App.Scanning

    Partial Public Class OptionsForm
        Inherits AutoPropertiedProcedure
        Implements ISettingsPanel

        Private presetLow As PresetFlag
        Private presetHigh As PresetFlag
        Private presets As PresetFlag()
        Private settings As TuningSettings

        Public Sub New()
            Me.InitializeComponent()
            settings = New TuningSettings()
            Me.SetImage(ImageStore.GetImage(ResourceText.eoh()))

            Dim labelColor As Color = ThemeColors.LabelFore
            labelDelay.ForeColor = labelColor
            labelSecondary.ForeColor = labelColor
            labelPrimary.ForeColor = labelColor
            labelColor = ThemeColors.LabelBack
            labelDelay.BackColor = labelColor
            labelSecondary.BackColor = labelColor
            labelPrimary.BackColor = labelColor

            presetLow = New PresetFlag(ResourceText.cey(), Nothing, False)
            presetHigh = New PresetFlag(ResourceText.cez(), Nothing, False)
            presets = New PresetFlag() {presetLow, presetHigh}
            presetLow.AddSelectedHandler(New EventHandler(AddressOf presetLow_Selected))
            presetHigh.AddSelectedHandler(New EventHandler(AddressOf presetHigh_Selected))
            presetPanel.Group = New FlagCatalog(New IFlagSource() {presetLow, presetHigh})

            checkOption1.Source = New OptionFlagOne()
            checkOption2.Source = New OptionFlagTwo()
            checkOption3.Source = New OptionFlagThree()
            checkOption4.Source = New OptionFlagFour()
            checkOption5.Source = New UserRegistryFlag()
            checkOption6.Source = New MachineRegistryFlag()

            Dim tips As New ToolTip()
            tips.SetToolTip(checkCustomValue, ResourceText.cfa())
            tips.SetToolTip(labelPrimary, ResourceText.cfb())
            tips.SetToolTip(labelSecondary, ResourceText.cfc())

            ' A negative stored value leaves the box at its designer value; a value outside the
            ' box's Minimum and Maximum makes the Value setter throw.
            If settings.GetPrimary() >= 0 Then numericPrimary.Value = settings.GetPrimary()
            If settings.GetSecondary() >= 0 Then numericSecondary.Value = settings.GetSecondary()
            If settings.GetDelay() >= 0 Then numericDelay.Value = settings.GetDelay()
            If settings.GetCustomValue() >= 0 Then numericCustomValue.Value = settings.GetCustomValue()

            Skin.ApplyPage(Me)
        End Sub

        ''' <summary>
        ''' Disables every preset except the given one, which is left as it is.
        ''' </summary>
        Private Sub SelectOnly(ByVal preset As PresetFlag)
            For Each item As PresetFlag In presets
                If item IsNot preset Then item.SetEnabled(False)
            Next
        End Sub

        Private Sub presetLow_Selected(ByVal sender As Object, ByVal e As EventArgs)
            SelectOnly(presetLow)
            ' Low preset: primary 576, secondary 64; the high preset differs only in primary,
            ' 1500.
            numericPrimary.Value = 576D
            numericSecondary.Value = 64D
        End Sub

        Private Sub presetHigh_Selected(ByVal sender As Object, ByVal e As EventArgs)
            SelectOnly(presetHigh)
            numericPrimary.Value = 1500D
            numericSecondary.Value = 64D
        End Sub

        Public Sub SaveSettings() Implements ISettingsPanel.SaveSettings
            ' Decimal.ToInt32 truncates toward zero, so a box value of 576.9 would be saved as
            ' 576.
            settings.SetPrimary(Decimal.ToInt32(numericPrimary.Value))
            settings.SetSecondary(Decimal.ToInt32(numericSecondary.Value))
            settings.SetDelay(Decimal.ToInt32(numericDelay.Value))
            ' When unchecked, the custom value is not written at all, so the previously stored
            ' value remains.
            If checkCustomValue.Checked Then
                settings.SetCustomValue(Decimal.ToInt32(numericCustomValue.Value))
            End If
        End Sub

        Private Sub checkCustomValue_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            numericCustomValue.Enabled = checkCustomValue.Checked
        End Sub

    End Class

End Namespace
