' Numeric setting backed by SettingsStore under a fixed key, carrying a display name, description,
' default, minimum, maximum and step for whatever edits it. Values are written as strings and read
' back with Convert.ToInt32, falling back to the default when nothing is stored; a shared helper
' does the same lookup for any key.
Namespace App.Scanning

    Public Class StoredSetting
        Implements INumericSetting

        Private settingKey As String
        Private displayText As String
        Private descriptionText As String
        Private defaultValue As Integer
        Private minimum As Integer
        Private maximum As Integer
        Private stepSize As Integer

        Public Sub New(ByVal key As String, ByVal displayName As String, ByVal description As String, ByVal defaultValue As Integer, ByVal minValue As Integer, ByVal maxValue As Integer, ByVal stepValue As Integer)
            settingKey = key
            displayText = displayName
            descriptionText = description
            Me.defaultValue = defaultValue
            minimum = minValue
            maximum = maxValue
            stepSize = stepValue
        End Sub

        Public Function GetDisplayName() As String Implements INumericSetting.GetDisplayName
            Return displayText
        End Function

        Public Function GetDescription() As String Implements INumericSetting.GetDescription
            Return descriptionText
        End Function

        Public Function GetValue() As Integer Implements INumericSetting.GetValue
            Dim stored As Object = SettingsStore.Read(settingKey)
            ' A missing key yields defaultValue; a stored "42" yields 42, while a non-numeric
            ' string makes Convert.ToInt32 throw FormatException.
            If stored Is Nothing Then Return defaultValue Else Return Convert.ToInt32(stored)
        End Function

        Public Sub SetValue(ByVal value As Integer) Implements INumericSetting.SetValue
            ' No range or step check happens here; minimum, maximum and stepSize are only reported
            ' through their getters.
            SettingsStore.Write(settingKey, value.ToString())
        End Sub

        Public Function GetMinValue() As Integer Implements INumericSetting.GetMinValue
            Return minimum
        End Function

        Public Function GetMaxValue() As Integer Implements INumericSetting.GetMaxValue
            Return maximum
        End Function

        Public Function GetStepValue() As Integer Implements INumericSetting.GetStepValue
            Return stepSize
        End Function

        ''' <summary>
        ''' Same read as GetValue for an arbitrary key, with the caller's fallback in place of a
        ''' stored default.
        ''' </summary>
        Public Shared Function ReadIntSetting(ByVal key As String, ByVal fallback As Integer) As Integer
            Dim stored As Object = SettingsStore.Read(key)
            If stored Is Nothing Then Return fallback Else Return Convert.ToInt32(stored)
        End Function

    End Class

End Namespace
