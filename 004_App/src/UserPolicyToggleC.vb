' Presents the per-user JPEGImportQuality DWORD under Control Panel\Desktop as an on/off setting.
' IsEnabled and ApplyState go through RegistryHelper2 on each access, and the private
' IBooleanTweaker members forward to them.
Imports ITweak = Tweaks.IStateTweak
Imports Microsoft.Win32

Public Class UserPolicyToggleC
	Implements ITweak

	Public ReadOnly Property IsEnabled() As Boolean Implements ITweak.IsEnabled
		Get
			' Falls back to 0 when the value is absent, and with useDefault True it reports on
			' when the text is neither Nothing nor the decoded comparison string.
			Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Control Panel\Desktop", "JPEGImportQuality", 0, True)
		End Get
	End Property

	Public WriteOnly Property ApplyState() As Boolean Implements ITweak.ApplyState
		Set(ByVal value As Boolean)
			' Only 0 or 1 is ever written here: True stores 1 and False stores 0, as a DWORD.
			If Not value Then

				RegistryHelper2.WriteValue(Registry.CurrentUser, "Control Panel\Desktop", "JPEGImportQuality", 0, RegistryValueKind.DWord)
			Else
				RegistryHelper2.WriteValue(Registry.CurrentUser, "Control Panel\Desktop", "JPEGImportQuality", 1, RegistryValueKind.DWord)
			End If
		End Set
	End Property

	Public Sub New()
		MyBase.New()

	End Sub

	Public ReadOnly Property Title() As String Implements ITweak.Title
		Get
			Return "Very Typed Thumb"
		End Get
	End Property

	Public ReadOnly Property Description() As String Implements ITweak.Description
		Get
			Return Nothing
		End Get
	End Property

	Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title Implements NorlaRia.Interfaces.IBooleanTweaker.Name
	Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Description Implements NorlaRia.Interfaces.IBooleanTweaker.Description
	''' <summary>
	''' Each get and set reaches the registry through IsEnabled or ApplyState, so two reads may
	''' differ if the value changes in between.
	''' </summary>
	Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
		Get
			Return DirectCast(Me, ITweak).IsEnabled
		End Get
		Set(ByVal value As Boolean)
			DirectCast(Me, ITweak).ApplyState = value
		End Set
	End Property
End Class
