' Exposes one current-user registry setting through IFlagSource, read and written as a boolean via
' BooleanStore. The stored value is not inverted, so it equals the enabled state. Both accessors
' first point ContainerForTweaks at Registry.CurrentUser, then use the same key and value names,
' so the next read returns what a write stored.
Imports Microsoft.Win32

Namespace App.Preferences
    Public Class CurrentUserFlag
        Inherits RegistryFlagBase
        Implements IFlagSource

        Public Function ValueName() As String Implements IFlagSource.ValueName
            Return KeyNames.TaskBarGlomText()
        End Function

        Public Function Description() As String Implements IFlagSource.Description
            Return Nothing
        End Function

        Public Function ReadEnabled() As Boolean Implements IFlagSource.ReadEnabled
            ContainerForTweaks = Registry.CurrentUser
            Return BooleanStore.Value(KeyNames.CurrentUserKey(), KeyNames.TaskBarGlomValue())
        End Function

        Public Sub WriteEnabled(ByVal NewState As Boolean) Implements IFlagSource.WriteEnabled
            ContainerForTweaks = Registry.CurrentUser
            BooleanStore.Value(KeyNames.CurrentUserKey(), KeyNames.TaskBarGlomValue(), NewState)
        End Sub
    End Class
End Namespace
