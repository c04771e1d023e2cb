' Exposes one on/off setting in the local-machine registry hive through IFlagSource, stored as an
' inverted DWORD. Each read and write first points ContainerForTweaks at Registry.LocalMachine,
' then calls DwordStore with the same key and value names.
Imports Microsoft.Win32

Namespace App.Policy
    Public Class LocalMachineFlag
        Inherits RegistryFlagBase
        Implements IFlagSource

        Public Function ValueName() As String Implements IFlagSource.ValueName
            Return KeyNames.HitLockText()
        End Function

        Public Function Description() As String Implements IFlagSource.Description
            Return Nothing
        End Function

        Public Function ReadEnabled() As Boolean Implements IFlagSource.ReadEnabled
            ContainerForTweaks = Registry.LocalMachine
            Dim value As Integer
            value = DwordStore.Value(KeyNames.HitLockKey(), KeyNames.HitLockValue())
            ' Any nonzero DWORD, such as 1, reads as disabled, and 0 reads as enabled.
            Return Not Convert.ToBoolean(value)
        End Function

        Public Sub WriteEnabled(ByVal NewState As Boolean) Implements IFlagSource.WriteEnabled
            Dim value As Integer
            ' Convert.ToInt32 maps True to 1, so enabling writes 0 and disabling writes 1.
            value = Convert.ToInt32(Not NewState)
            ContainerForTweaks = Registry.LocalMachine
            DwordStore.Value(KeyNames.HitLockKey(), KeyNames.HitLockValue(), value)
        End Sub
    End Class
End Namespace
