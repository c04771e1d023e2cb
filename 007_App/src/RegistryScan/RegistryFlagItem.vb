' Exposes one LocalMachine registry flag, addressed by Strings2.blq and bmt, as an IRegistryItem
' with inverted meaning. The item counts as enabled when the stored flag reads False. SetEnabled
' writes the negation of its argument, so a read after SetEnabled(x) returns x.
Namespace RegistryScan

    Friend Class RegistryFlagItem : Inherits RegistryHiveBase : Implements IRegistryItem

#Region " Abstract implementation "

        Public Function GetName() As String Implements IRegistryItem.GetName
            Return Strings2.bse()
        End Function

        Public Function GetDescription() As String Implements IRegistryItem.GetDescription
            Return Strings2.bsd()
        End Function

        Public Function IsEnabled() As Boolean Implements IRegistryItem.IsEnabled
            ' The hive field is Shared, so it is set to LocalMachine before every read and write
            ' rather than relying on whatever value it currently holds.
            RegistryHiveBase.__n6b86b273ff34fce19d6b804e = Microsoft.Win32.Registry.LocalMachine
            Return Not RegistryHiveBase.__n495bddf5f7dbde39c5a11f3e.__n5feceb66ffc86f38d952786c(True, Strings2.blq(), Strings2.bmt())
        End Function

        Public Sub SetEnabled(ByVal value As Boolean) Implements IRegistryItem.SetEnabled
            RegistryHiveBase.__n6b86b273ff34fce19d6b804e = Microsoft.Win32.Registry.LocalMachine
            RegistryHiveBase.__n495bddf5f7dbde39c5a11f3e.__n5feceb66ffc86f38d952786c(True, Strings2.blq(), Strings2.bmt(), Not value)
        End Sub

#End Region

    End Class

End Namespace
