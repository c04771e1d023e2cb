Imports Microsoft.Win32

Namespace App.Settings
	Friend Class StartupFlagSetting
		Inherits RegistryBase
		Implements ISettingItem

		Public Function GetDisplayName() As String Implements ISettingItem.GetText
			Return Literals.StartupFlagName
		End Function

		Public Function GetDescription() As String Implements ISettingItem.GetDetail
			Return Literals.StartupFlagDescription
		End Function

		Public Function GetEnabledState() As Boolean Implements ISettingItem.GetValue
			' RootKey is shared by every RegistryBase user, so it is set again right before each
			' read and write.
			RegistryBase.RootKey = Registry.LocalMachine
			Return RegistryBase.Values.Flag(Literals.StartupFlagKeyPath, Literals.StartupFlagValueName)
		End Function

		Public Sub SetEnabledState(ByVal value As Boolean) Implements ISettingItem.SetValue
			RegistryBase.RootKey = Registry.LocalMachine
			RegistryBase.Values.Flag(Literals.StartupFlagKeyPath, Literals.StartupFlagValueName, value)
		End Sub

		Public Sub New()
			MyBase.New()
		End Sub

	End Class
End Namespace
