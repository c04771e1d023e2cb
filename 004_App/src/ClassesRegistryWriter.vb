Imports ITweak = Tweaks.ITweak
Imports Microsoft.Win32

Public Class ClassesRegistryWriter
	Implements ITweak

	Public Sub New()
	End Sub

	Public Function ClassesKeyPath() As String
		Return "Software\Classes\Microsoft.PPIProjection.Connection"
	End Function

	Public Function ClassesValueName() As String
		Return ""
	End Function

	Public Function IsClassesRegistered() As Boolean
		' Convert.ToString turns a missing value (Nothing) into an empty string, so an absent key
		' or value makes the comparison fail and the method return False instead of throwing.
		Dim defaultValue As String = Convert.ToString(RegistryHelper2.ReadValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection", "", Nothing))
		Dim shellValue As String = Convert.ToString(RegistryHelper2.ReadValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection\shell", "", Nothing))
		' Both strings must match exactly. The other values that SetClassesRegistered writes
		' (ExplorerFlags, MUIVerb, CommandId, SW and the command default) are not checked, so an
		' entry with only some of them written can still read as registered.
		If defaultValue = "Connect to a wireless display" AndAlso shellValue = "connect" Then
			Return True
		Else
			Return False
		End If
	End Function

	Public Sub SetClassesRegistered(ByVal enable As Boolean)
		If Not enable Then
			' Deleting the tree also removes the shell, connect and command subkeys, so the nested
			' keys need no separate cleanup.
			RegistryHelper2.TryDeleteSubKeyTree(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection")
			RegistryHelper2.TryDeleteSubKeyTree(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection")
		Else
			' This write and the shell default below are the two values IsClassesRegistered looks
			' for: this text as the default of the root key, and "connect" as the default of the
			' shell subkey.
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection", "", "Connect to a wireless display", RegistryValueKind.String)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection", "ExplorerFlags", "", RegistryValueKind.String)

			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection\shell", "", "connect", RegistryValueKind.String)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection\shell\connect", "MUIVerb", "Connect to a wireless display", RegistryValueKind.String)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection\shell\connect", "", "command", RegistryValueKind.String)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection\shell\connect\command", "CommandId", "", RegistryValueKind.String)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection\shell\connect\command", "", "", RegistryValueKind.String)
			RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Classes\Microsoft.PPIProjection.Connection", "SW", "", RegistryValueKind.String)
		End If
	End Sub

	Private ReadOnly Property TweakName As String = ClassesKeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	Private ReadOnly Property TweakDescription As String = ClassesValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	''' <summary>
	''' Reading Value re-runs the two registry reads, and setting it writes or deletes immediately;
	''' nothing is cached in the object.
	''' </summary>
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return IsClassesRegistered()
		End Get
		Set(ByVal value As Boolean)
			SetClassesRegistered(value)
		End Set
	End Property
End Class
