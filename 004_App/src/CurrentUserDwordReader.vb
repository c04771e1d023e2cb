' Presents one on/off setting stored as a DWORD under the current user hive. IsEnabled reports on
' only when the stored number is 4, and SetEnabled writes 4 for on or 0 for off. The
' IBooleanTweaker members forward to these ITweak methods, so both interfaces see the same state.
Imports ITweak = Tweaks.IValuePairTweak
Imports Microsoft.Win32

Public Class CurrentUserDwordReader
    Implements ITweak

    Public Function ValueName() As String Implements ITweak.ValueName
        Return enc.lable_shownamepathtitle
    End Function

    Public Function AltValueName() As String Implements ITweak.AltValueName
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        ' Any other stored number, such as 0 or 1, reads as off; Convert.ToInt32 turns Nothing
        ' into 0 but throws on a non-numeric string.
        Dim fullPathValue As Integer = System.Convert.ToInt32(RegistryHelper2.ReadValue(Registry.CurrentUser, enc.regkey_expadv_, enc.regvalue_fullpath, &H0))
        If fullPathValue <> &H4 Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled

        If value = False Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, enc.regkey_expadv_, enc.regvalue_fullpath, &H0, Microsoft.Win32.RegistryValueKind.DWord)
        Else

            RegistryHelper2.WriteValue(Registry.CurrentUser, enc.regkey_expadv_, enc.regvalue_fullpath, &H4, Microsoft.Win32.RegistryValueKind.DWord)
        End If

    End Sub


    ''' <summary>
    ''' The initializer runs once during construction, so Name keeps the value ValueName had then;
    ''' because AltValueName returns Nothing, Description is Nothing.
    ''' </summary>
    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).ValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).AltValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class
