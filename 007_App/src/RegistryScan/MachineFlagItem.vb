' Exposes one machine-wide on/off setting through IBooleanTweaker. It has a fixed name and
' description from Strings2. The getter and setter both set the inherited key to
' HKEY_LOCAL_MACHINE right before Values.Flag reads or writes Strings2.bms under Strings2.blq.
Imports Microsoft.Win32

Namespace RegistryScan
    Friend Class MachineFlagItem
        Inherits RegistryHiveBase
        Implements IBooleanTweaker

#Region " Properties "

        Public ReadOnly Property DisplayName() As String Implements IBooleanTweaker.Name
            Get
                Return Strings2.dbm
            End Get
        End Property

        Public ReadOnly Property Description() As String Implements IBooleanTweaker.Description
            Get
                Return Strings2.dbl
            End Get
        End Property

        Public Property Enabled() As Boolean Implements IBooleanTweaker.Value
            Get
                key = Registry.LocalMachine
                Return Values.Flag(Strings2.blq, Strings2.bms)
            End Get
            Set(ByVal value As Boolean)
                key = Registry.LocalMachine
                Values.Flag(Strings2.blq, Strings2.bms, value)
            End Set
        End Property

#End Region

#Region " Constructors "

        Sub New()
        End Sub

#End Region

    End Class
End Namespace
