' Exposes a second current-user boolean setting through IFlagSource, stored directly without
' inversion. Both accessors set ContainerForTweaks to Registry.CurrentUser before calling
' BooleanStore.
Imports Microsoft.Win32

Namespace App.Preferences
    Public Class CurrentUserOtherFlag
        Inherits RegistryFlagBase
        Implements IFlagSource

        Public Function ValueName() As String Implements IFlagSource.ValueName
            Return KeyNames.DisableLockText()
        End Function

        Public Function Description() As String Implements IFlagSource.Description
            Return Nothing
        End Function

        Public Function ReadEnabled() As Boolean Implements IFlagSource.ReadEnabled
            ContainerForTweaks = Registry.CurrentUser
            ' Uses the same key as CurrentUserFlag but a different value name, so the two settings
            ' sit side by side and are read and written independently.
            Return BooleanStore.Value(KeyNames.CurrentUserKey(), KeyNames.DisableLockValue())
        End Function

        Public Sub WriteEnabled(ByVal NewState As Boolean) Implements IFlagSource.WriteEnabled
            ContainerForTweaks = Registry.CurrentUser
            BooleanStore.Value(KeyNames.CurrentUserKey(), KeyNames.DisableLockValue(), NewState)
        End Sub
    End Class
End Namespace
