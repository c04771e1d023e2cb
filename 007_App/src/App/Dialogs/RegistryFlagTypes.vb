Imports Microsoft.Win32

' What RegistryFlagStore stands on: the shared registry accessor, its contract and the hidden key names.

''' <summary>An on/off flag under a registry key.</summary>
Public Interface IRegistryValueStore
    ReadOnly Property ValueName As String
    ReadOnly Property KeyPath As String
    Property Enabled As Boolean
End Interface

''' <summary>Reads and writes DWORD flags (1 on, 0 off), through RegistryFlags, under the root key that its users set before each call.</summary>
Public Class RegistryAccessor
    Public Shared __n6b86b273ff34fce19d6b804e As RegistryKey = Registry.CurrentUser

    Public Class __n495bddf5f7dbde39c5a11f3e
        Public Shared Function __n5feceb66ffc86f38d952786c(ByVal path As String, ByVal name As String) As Boolean
            Return RegistryFlags.ReadFlag(RegistryAccessor.__n6b86b273ff34fce19d6b804e, False, path, name)
        End Function

        Public Shared Sub __n5feceb66ffc86f38d952786c(ByVal path As String, ByVal name As String, ByVal value As Boolean)
            RegistryFlags.WriteFlag(RegistryAccessor.__n6b86b273ff34fce19d6b804e, True, path, name, value)
        End Sub
    End Class
End Class

''' <summary>The hidden registry key and value names: String.Empty.</summary>
Public Class RegistryPaths
    Public Shared Function dld() As String
        Return String.Empty
    End Function

    Public Shared Function dlc() As String
        Return String.Empty
    End Function

    Public Shared Function chp() As String
        Return String.Empty
    End Function

    Public Shared Function ciq() As String
        Return String.Empty
    End Function
End Class
