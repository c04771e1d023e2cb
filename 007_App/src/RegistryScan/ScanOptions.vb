' Registry item that stores whether the scan options are on, as a Boolean in SettingsStore under
' the key chosen in the constructor. GetKeyPath returns a fixed path, and there is no fallback
' text.
Imports SeriousBit.Licensing

Namespace RegistryScan
Public Class ScanOptions
    Implements IRegistryItem

    Private settingKey As String

    Public Function GetKeyPath() As String Implements IRegistryItem.GetKeyPath
        Return Strings2.ScanOptionsKeyPath()
    End Function

    Public Function GetFallbackText() As String Implements IRegistryItem.GetFallbackText
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean Implements IRegistryItem.IsEnabled
        Return SettingsStore.ReadBoolean(settingKey)
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements IRegistryItem.SetEnabled
        ' Stored as text, so True is written as "True".
        SettingsStore.WriteValue(settingKey, value.ToString)
    End Sub

    Public Sub New()
        settingKey = Strings2.ScanOptionsSettingKey()
    End Sub
End Class

End Namespace
