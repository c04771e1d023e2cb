' Toggles a setting under the current user's AdvertisingInfo key by writing a four-byte binary
' marker, and exposes it as a boolean tweak. The Value property reads the state back through
' IsBinaryEnabled, which checks only the Enabled value. It writes the state through
' SetBinaryEnabled, which touches both the key's default value and Enabled. Name and Description
' are taken once, at construction, from the key path and the value name.
Imports ITweak = Tweaks.ITweak
Imports Microsoft.Win32

Public Class BinaryRegistryWriter
	Implements ITweak

	Public Function BinaryKeyPath() As String
		Return "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo"
	End Function

	Public Function BinaryValueName() As String
		Return "Enabled"
	End Function

	''' <summary>
	''' Only the Enabled value is consulted, so the default value written by SetBinaryEnabled plays
	''' no part in the result.
	''' </summary>
	Public Function IsBinaryEnabled() As Boolean
		Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo", "Enabled", 0, True)
	End Function

	Public Sub SetBinaryEnabled(ByVal enable As Boolean)
		' VB array bounds are inclusive, so data(3) gives four bytes, and after the next line they
		' hold 25, 0, 0, 0.
		Dim data(3) As Byte
		data(0) = 25
		' markedData refers to the same array as data, not to a copy.
		Dim markedData As Byte() = data
		' These four zero bytes are written to the default value when enabling.
		Dim clearedData(3) As Byte
		' Disabling stores the marker in the default value and removes Enabled. Enabling zeroes
		' the default value and puts the marker into Enabled, so each branch leaves the marker in
		' exactly one of the two values.
		If Not enable Then
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo", "", markedData, RegistryValueKind.Binary)
			RegistryHelper2.TryDeleteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo", "Enabled")
		Else
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo", "", clearedData, RegistryValueKind.Binary)
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\AdvertisingInfo", "Enabled", markedData, RegistryValueKind.Binary)
		End If
	End Sub

	''' <summary>
	''' These members are Private, so they can be reached only through the interface, and their
	''' initializers run when the object is constructed.
	''' </summary>
	Private ReadOnly Property TweakName As String = BinaryKeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	Private ReadOnly Property TweakDescription As String = BinaryValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return IsBinaryEnabled()
		End Get
		Set(ByVal value As Boolean)
			SetBinaryEnabled(value)
		End Set
	End Property
End Class
