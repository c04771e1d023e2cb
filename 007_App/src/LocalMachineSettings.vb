Imports Microsoft.Win32

Friend Class LocalMachineSettings
	Inherits RegistryAccessBase
	Implements ButtonStyle

	Public Function FirstLabel() As String Implements ButtonStyle.Name
		Return [Module].Decode("", 1)
	End Function

	Public Function SecondLabel() As String Implements ButtonStyle.Title
		Return [Module].Decode("", 3)
	End Function

	Public Function IsDisabled() As Boolean Implements ButtonStyle.IsEnabled
		RegistryAccessBase.RootKey = Registry.LocalMachine
		Return Not RegistryAccessBase.Store.ReadFlag(True, [Module].Decode("", 1), [Module].Decode("", 1))
	End Function

	Public Sub SetEnabled(ByVal value As Boolean) Implements ButtonStyle.SetEnabled
		RegistryAccessBase.RootKey = Registry.LocalMachine
		RegistryAccessBase.Store.WriteFlag(True, [Module].Decode("", 18), [Module].Decode("", 18), Not value)
	End Sub

End Class
