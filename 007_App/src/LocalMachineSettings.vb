' Exposes one boolean tweak kept in the local-machine registry hive through IBooleanTweaker. Reads
' and writes go through RegistryAccessBase.Store after pointing RootKey at HKEY_LOCAL_MACHINE.
Imports Microsoft.Win32

Friend Class LocalMachineSettings
	Inherits RegistryAccessBase
	Implements IBooleanTweaker

	Public ReadOnly Property FirstLabel() As String Implements IBooleanTweaker.Name
	Get
		Return [Module].Decode("", 1)
	End Get
	End Property

	Public ReadOnly Property SecondLabel() As String Implements IBooleanTweaker.Description
	Get
		Return [Module].Decode("", 3)
	End Get
	End Property

	Public Function IsDisabled() As Boolean
		' RootKey is set through the base type, not the instance, so each access resets it before
		' using Store.
		RegistryAccessBase.RootKey = Registry.LocalMachine
		Return Not RegistryAccessBase.Store.ReadFlag(True, [Module].Decode("", 1), [Module].Decode("", 1))
	End Function

	Public Sub SetEnabled(ByVal value As Boolean)
		RegistryAccessBase.RootKey = Registry.LocalMachine
		' The stored flag is the inverse of value, so passing True writes False.
		RegistryAccessBase.Store.WriteFlag(True, [Module].Decode("", 18), [Module].Decode("", 18), Not value)
	End Sub

	Public Property Value() As Boolean Implements IBooleanTweaker.Value
	    Get
	        Return IsDisabled()
	    End Get
	    Set(ByVal value As Boolean)
	        SetEnabled(value)
	    End Set
	End Property

End Class
