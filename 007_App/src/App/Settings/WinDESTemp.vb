' Builds a settings page with two mode options, several check-box settings (each bound to its own
' setting object), and numeric fields loaded from and saved to a StoredSettings store. Choosing a
' mode disables the other option and writes that mode's preset numbers into the key-length and
' slider-step fields. SaveSettings writes the numeric fields back to the store, and writes the
' custom size only when its box is checked. SettingItem is a separate numeric setting that reads
' and writes its value through RegistryValues by key, falling back to a default when nothing is
' stored.
Namespace App.Settings


Partial Public Class SettingsPanel
    Implements ISettingsPage


    Public Sub New()
        Me.components = Nothing
        ' Zavolá požadavek Návrháře.
        Me.InitializeComponent()

        ' Přidejte jakýkoli kód inicializace za InitializeComponent().
        store = New StoredSettings
        Me.SetCaption(Localization.Translator.Translate(Literals.SettingsCaptionKey()))


        ' Each label copies its colour from the previous one, so all three share the colours set
        ' on lblMessageTime.
        Me.lblMessageTime.ForeColor = ThemeColors.UnSetSettingForeColor
        Me.lblSliderSteps.ForeColor = Me.lblMessageTime.ForeColor
        Me.lblKeyLength.ForeColor = Me.lblSliderSteps.ForeColor

        Me.lblMessageTime.BackColor = ThemeColors.BaseColor
        Me.lblSliderSteps.BackColor = Me.lblMessageTime.BackColor
        Me.lblKeyLength.BackColor = Me.lblSliderSteps.BackColor


        mode64Bit = New ObservableSetting(Literals.Mode64BitText(), Nothing, False)
        modeOriginal = New ObservableSetting(Literals.ModeOriginalText(), Nothing, False)
        Dim modes() As ObservableSetting = New ObservableSetting() {mode64Bit, modeOriginal}
        ' Both options are kept in modeOptions so UncheckOthers can walk them.
        modeOptions = modes

        ' From here on, a change of either option runs its handler, which disables the other
        ' option and loads the presets.
        mode64Bit.AddChangeHandler(New EventHandler(AddressOf OnMode64Changed))
        modeOriginal.AddChangeHandler(New EventHandler(AddressOf OnModeOriginalChanged))
        Me.modeLinks.SetSource(New SettingGroup(New ISettingItem() {mode64Bit, modeOriginal}))
        Me.chkTabs.SetSource(New TabsSetting())
        Me.chkStartup.SetSource(New StartupFlagSetting())
        Me.chkLog.SetSource(New LogSetting())
        Me.chkMachineFlag.SetSource(New MachineRegistryFlag())
        Me.chkBrowser.SetSource(New BrowserSetting())
        Me.chkFirstRow.SetSource(New FirstRowSetting())

        Dim tt As New ToolTip


        tt.SetToolTip(chkCustomSize, Literals.CustomSizeToolTip())
        tt.SetToolTip(lblKeyLength, Literals.KeyLengthToolTip())
        tt.SetToolTip(lblSliderSteps, Literals.SliderStepsToolTip())


        ' A negative stored value counts as not set and leaves the designer value in the field.
        ' The same rule applies to the three checks below.
        If store.GetKeyLength() >= 0 Then
            Me.numKeyLength.Value = store.GetKeyLength()
        End If

        If store.GetSliderSteps() >= 0 Then
            Me.numSliderSteps.Value = store.GetSliderSteps()
        End If

        If store.GetMessageTime() >= 0 Then
            Me.numMessageTime.Value = store.GetMessageTime()
        End If

        If store.GetCustomSize() >= 0 Then
            Me.numCustomSize.Value = store.GetCustomSize()
        End If

        ControlStyler.StyleSettingsPanel(Me)

    End Sub

    Private store As StoredSettings
    Private mode64Bit As ObservableSetting
    Private modeOriginal As ObservableSetting
    Private modeOptions() As ObservableSetting

    ''' <summary>
    ''' Disables every option except the one passed in; options are compared by reference.
    ''' </summary>
    Private Sub UncheckOthers(ByVal selected As ObservableSetting)
        Dim [option] As ObservableSetting
        For Each [option] In Me.modeOptions
            If [option] IsNot selected Then
                [option].SetEnabled(False)
            End If
        Next
    End Sub
    Private Sub OnMode64Changed(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UncheckOthers(Me.mode64Bit)

        ' These presets overwrite whatever was typed in the fields, and they reach the store only
        ' when SaveSettings runs.
        Me.numKeyLength.Value = 576
        Me.numSliderSteps.Value = 64

    End Sub
    Private Sub OnModeOriginalChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UncheckOthers(Me.modeOriginal)

        ' Both values return to the designer defaults of 1500 and 32.
        Me.numKeyLength.Value = 1500
        Me.numSliderSteps.Value = 32
    End Sub


    ' apply settings 
    Public Sub SaveSettings() Implements ISettingsPage.SaveSettings

        ' Fix drops the fractional part of the field value before CInt, so 12.9 is stored as 12.
        store.SetKeyLength(CInt(Fix(numKeyLength.Value)))


        store.SetSliderSteps(CInt(Fix(numSliderSteps.Value)))


        store.SetMessageTime(CInt(Fix(numMessageTime.Value)))
        ' While the box is unchecked, the previously stored custom size is left untouched rather
        ' than cleared.
        If chkCustomSize.Checked Then
            store.SetCustomSize(CInt(Fix(numCustomSize.Value)))
        End If

    End Sub


    Private Sub OnCustomSizeCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The size field is editable only while its check box is checked.
        Me.numCustomSize.Enabled = Me.chkCustomSize.Checked
    End Sub

End Class

''' <summary>
''' Numeric setting described by a key, caption, hint, default value and a min/max/step range. Its
''' value is read and written through RegistryValues under the key. The range is only reported and
''' is not checked by SetValue.
''' </summary>
Public Class SettingItem
    Implements INumericSetting

    Public Sub New(ByVal key As String, ByVal caption As String, ByVal hint As String, ByVal defaultNumber As Integer, ByVal lowest As Integer, ByVal highest As Integer, ByVal stepSize As Integer)
        Me.keyName = key
        Me.titleText = caption
        Me.hintText = hint
        Me.defaultValue = defaultNumber
        Me.minValue = lowest
        Me.maxValue = highest
        Me.stepValue = stepSize
    End Sub
    Private keyName As String
    Private titleText As String
    Private hintText As String
    Private defaultValue As Integer
    Private minValue As Integer
    Private maxValue As Integer
    Private stepValue As Integer

    Public Function Title() As String Implements INumericSetting.Title
        Return Me.titleText
    End Function
    Public Function HelpText() As String Implements INumericSetting.HelpText
        Return Me.hintText
    End Function
    Public Function GetValue() As Integer Implements INumericSetting.GetValue
        ' A missing value yields the default. A stored value that cannot be converted makes
        ' Convert.ToInt32 throw.
        Dim value As Object = RegistryValues.ReadValue(Me.keyName)
        If value Is Nothing Then
            Return Me.defaultValue
        Else
            Return Convert.ToInt32(value)
        End If
    End Function
    Public Sub SetValue(ByVal newValue As Integer) Implements INumericSetting.SetValue
        ' The value is stored as text, so 42 is written as "42", which GetValue converts back.
        RegistryValues.WriteValue(Me.keyName, newValue.ToString())
    End Sub
    Public Function Minimum() As Integer Implements INumericSetting.Minimum
        Return minValue
    End Function
    Public Function Maximum() As Integer Implements INumericSetting.Maximum
        Return maxValue
    End Function
    Public Function Increment() As Integer Implements INumericSetting.Increment
        Return stepValue
    End Function
    ''' <summary>
    ''' Same lookup as GetValue, but for any key name and with the caller's fallback in place of a
    ''' stored default.
    ''' </summary>
    Public Shared Function ReadStoredInt(ByVal name As String, ByVal fallback As Integer) As Integer
        Dim value As Object = RegistryValues.ReadValue(name)
        If value Is Nothing Then
            Return fallback
        Else
            Return Convert.ToInt32(value)
        End If
    End Function

End Class

End Namespace
