Imports Microsoft.Win32

Namespace RegistryScan
    ''' <summary>
    ''' Toggle for one value under HKEY_LOCAL_MACHINE. It uses the same key path as MachineFlagItem
    ''' but a different value name (Strings2.bmr).
    ''' </summary>
    Friend Class MachineSettingItem
        Inherits RegistryHiveBase
        Implements IBooleanTweaker

#Region " Properties "

        Public ReadOnly Property Caption() As String Implements IBooleanTweaker.Name
            Get
                Return Strings2.cpe
            End Get
        End Property

        Public ReadOnly Property Note() As String Implements IBooleanTweaker.Description
            Get
                Return Strings2.cpd
            End Get
        End Property

        Public Property IsActive() As Boolean Implements IBooleanTweaker.Value
            Get
                ' The hive is assigned on every get and set rather than once in the constructor,
                ' so each access starts from HKEY_LOCAL_MACHINE.
                key = Registry.LocalMachine
                Return Values.Flag(Strings2.blq, Strings2.bmr)
            End Get
            Set(ByVal value As Boolean)
                key = Registry.LocalMachine
                Values.Flag(Strings2.blq, Strings2.bmr, value)
            End Set
        End Property

#End Region

#Region " Constructors "

        Sub New()
        End Sub

#End Region

    End Class
End Namespace
