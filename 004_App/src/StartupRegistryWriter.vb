Imports ITweak = Tweaks.ITweak
Imports Microsoft.Win32

Public Class StartupRegistryWriter
	Implements ITweak

	Public Sub New()
	End Sub

	Public Function StartupKeyPath() As String
		Return "Software\Microsoft\Windows\CurrentVersion\PolicyManager\default\NewsAndInterests\AllowNewsAndInterests"
	End Function

	Public Function StartupValueName() As String
		Return ""
	End Function

	''' <summary>
	''' Only the current-user hive is consulted, and the local-machine hive is never read or written
	''' here.
	''' </summary>
	Public Function IsStartupEnabled() As Boolean
		Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\PolicyManager\default\NewsAndInterests\AllowNewsAndInterests", "", 0, True)
	End Function

	Public Sub SetStartupEnabled(ByVal enable As Boolean)
		' Disabling deletes the value rather than writing a zero DWORD, so after this branch the
		' value is absent instead of holding a number.
		If Not enable Then
			RegistryHelper2.TryDeleteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\PolicyManager\default\NewsAndInterests\AllowNewsAndInterests", "")
			RegistryHelper2.TryDeleteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\PolicyManager\default\NewsAndInterests\AllowNewsAndInterests", "")
		Else
			' Enabling writes to the same key and value name that the disable branch deletes and
			' that IsStartupEnabled reads, keeping all three in step.
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\PolicyManager\default\NewsAndInterests\AllowNewsAndInterests", "", 1, RegistryValueKind.DWord)
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\PolicyManager\default\NewsAndInterests\AllowNewsAndInterests", "", 2, RegistryValueKind.DWord)
		End If
	End Sub

	''' <summary>
	''' These members are Private, so they can be reached only through the interface, and the name
	''' and description are fixed when the object is constructed.
	''' </summary>
	Private ReadOnly Property TweakName As String = StartupKeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	Private ReadOnly Property TweakDescription As String = StartupValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return IsStartupEnabled()
		End Get
		Set(ByVal value As Boolean)
			SetStartupEnabled(value)
		End Set
	End Property
End Class
