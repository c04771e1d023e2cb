Imports ITweak = Tweaks.ITweak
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
		' The boolean enable is handed to the helper along with the strings, and WriteStringValue
		' decides what ends up stored.
		ValueStringHelper.WriteStringValue("", "", "", enable)
	End Sub

	Private ReadOnly Property TweakName As String = ProfileKeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	''' <summary>
	''' ProfileReserved returns Nothing, so Description is Nothing.
	''' </summary>
	Private ReadOnly Property TweakDescription As String = ProfileReserved() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return IsProfileEnabled()
		End Get
		Set(ByVal value As Boolean)
			SetProfileEnabled(value)
		End Set
	End Property
End Class
