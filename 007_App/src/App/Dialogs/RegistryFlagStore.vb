' Exposes a boolean flag kept under the local machine registry through IRegistryValueStore, with
' names supplied by RegistryPaths. Reads and writes both go through shared RegistryAccessor state,
' first pointing its shared root at LocalMachine.
Imports Microsoft.Win32

Namespace App.Dialogs
    Friend Class RegistryFlagStore
        Inherits RegistryAccessor
        Implements IRegistryValueStore

        Public ReadOnly Property ValueName() As String Implements IRegistryValueStore.ValueName
            Get
                Return RegistryPaths.dld()
            End Get
        End Property

        Public ReadOnly Property KeyPath() As String Implements IRegistryValueStore.KeyPath
            Get
                Return RegistryPaths.dlc()
            End Get
        End Property

        Public Property Enabled() As Boolean Implements IRegistryValueStore.Enabled
            Get
                ' The root is shared, so it is reassigned on every get and set rather than once in
                ' the constructor.
                RegistryAccessor.__n6b86b273ff34fce19d6b804e = Registry.LocalMachine
                Return RegistryAccessor.__n495bddf5f7dbde39c5a11f3e.__n5feceb66ffc86f38d952786c(RegistryPaths.chp(), RegistryPaths.ciq())
            End Get
            Set(ByVal value As Boolean)
                RegistryAccessor.__n6b86b273ff34fce19d6b804e = Registry.LocalMachine
                ' Uses the three-argument overload: the getter's two path values plus the new
                ' flag.
                RegistryAccessor.__n495bddf5f7dbde39c5a11f3e.__n5feceb66ffc86f38d952786c(RegistryPaths.chp(), RegistryPaths.ciq(), value)
            End Set
        End Property

        Public Sub New()
        End Sub
    End Class

End Namespace
