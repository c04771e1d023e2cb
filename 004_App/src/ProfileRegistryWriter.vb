Imports Microsoft.Win32

Public Class ProfileRegistryWriter
	Inherits RegistryHelper
	Implements ITweak

	Public Function ProfileKeyPath() As String
		Return ""
	End Function

	Public Function ProfileReserved() As String
		Return Nothing
	End Function

	Public Function IsProfileEnabled() As Boolean
		BaseKey = Registry.CurrentUser
		Return ValueStringHelper.ValueMatches("", "", "")
	End Function

	Public Sub SetProfileEnabled(ByVal enable As Boolean)
		BaseKey = Registry.CurrentUser
		ValueStringHelper.WriteStringValue("", "", "", enable)
	End Sub
End Class
