' Provides a toggle backed by a value reached through RegistryBase.o. The value is stored
' inverted: a True setting is passed as False and read back negated.
Imports Microsoft.Win32

Namespace App.Settings
Friend Class MachineRegistryFlag
    Inherits RegistryBase
    Implements ISettingItem

    Public Function GetKeyName() As String Implements ISettingItem._1
        Return Literals.bwl()
    End Function

    Public Function GetValueName() As String Implements ISettingItem._7
        Return Literals.bwk()
    End Function

    Public Function IsEnabled() As Boolean Implements ISettingItem._C
        ' Sets the shared root to LocalMachine before each call, because the field is shared and
        ' another caller may have changed it.
        RegistryBase.__n6b86b273ff34fce19d6b804e = Registry.LocalMachine
        Return Not RegistryBase.o.__n5feceb66ffc86f38d952786c(True, Literals.akm(), Literals.brq())
    End Function

    Public Sub SetEnabled(ByVal fixValue As Boolean) Implements ISettingItem._d
        RegistryBase.__n6b86b273ff34fce19d6b804e = Registry.LocalMachine
        RegistryBase.o.__n5feceb66ffc86f38d952786c(True, Literals.akm(), Literals.brq(), Not fixValue)
    End Sub
End Class
End Namespace
