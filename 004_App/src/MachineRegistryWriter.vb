Imports ITweak = Tweaks.ITweak
Imports Microsoft.Win32

Public Class MachineRegistryWriter
	Implements ITweak

	Public Sub New()
	End Sub

	Public Function MachineKeyPath() As String
		Return "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent"
	End Function

	Public Function MachineReserved() As String
		Return Nothing
	End Function

	Public Function IsMachineEnabled() As Boolean
		' AndAlso short-circuits, so the local-machine hive is read only when the current-user
		' check succeeds, and a value set in just one hive reads as False.
		Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent", "", 0, True) AndAlso RegistryHelper2.IsValueSet(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent", "", 0, True)
	End Function

	''' <summary>
	''' False stores 0 and True stores 1 in each hive. No value is deleted, so after either branch
	''' both hives hold an explicit DWORD.
	''' </summary>
	Public Sub SetMachineEnabled(ByVal enable As Boolean)
		If Not enable Then
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent", "", 0, RegistryValueKind.DWord)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent", "", 0, RegistryValueKind.DWord)
		Else
			RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent", "", 1, RegistryValueKind.DWord)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Multimedia\AllProtectedContent", "", 1, RegistryValueKind.DWord)
		End If
	End Sub

	Private ReadOnly Property TweakName As String = MachineKeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	''' <summary>
	''' MachineReserved returns Nothing, so Description is Nothing.
	''' </summary>
	Private ReadOnly Property TweakDescription As String = MachineReserved() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	''' <summary>
	''' The property is Private and reachable only through the interface, and every get re-reads
	''' both hives.
	''' </summary>
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return IsMachineEnabled()
		End Get
		Set(ByVal value As Boolean)
			SetMachineEnabled(value)
		End Set
	End Property
End Class
