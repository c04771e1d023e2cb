Imports ITweak = Tweaks.ITweak
Imports Microsoft.Win32

Public Class ExplorerRegistryWriter
	Inherits RegistryHelper
	Implements ITweak

	Public Sub New()
	End Sub

	Public Function ExplorerKeyPath() As String
		Return "Software\Microsoft\Windows\CurrentVersion\BackgroundAccessApplications"
	End Function

	Public Function ExplorerReserved() As String
		Return Nothing
	End Function

	Public Function IsExplorerEnabled() As Boolean
		' BaseKey is assigned on every call, before the helper runs, rather than once in the
		' constructor.
		BaseKey = Registry.CurrentUser
		Return ValueFlagHelper.ValueExists("Software\Microsoft\Windows\CurrentVersion\BackgroundAccessApplications", "")
	End Function

	Public Sub SetExplorerEnabled(ByVal enable As Boolean)
		BaseKey = Registry.CurrentUser
		' The enable argument is passed straight through, and ValueFlagHelper decides what True or
		' False does to the value.
		ValueFlagHelper.SetFlagEnabled("Software\Microsoft\Windows\CurrentVersion\BackgroundAccessApplications", "", enable)
	End Sub

	Private ReadOnly Property TweakName As String = ExplorerKeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	''' <summary>
	''' ExplorerReserved returns Nothing, so Description is Nothing rather than an empty string.
	''' </summary>
	Private ReadOnly Property TweakDescription As String = ExplorerReserved() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return IsExplorerEnabled()
		End Get
		Set(ByVal value As Boolean)
			SetExplorerEnabled(value)
		End Set
	End Property
End Class
