' Same shape as the other toggles, but on is stored as 1 rather than 4, and the reading step is
' delegated to RegistryHelper2.IsValueSet. The IBooleanTweaker members forward to the ITweak
' methods, so both interfaces share one registry value.
Imports ITweak = Tweaks.IValuePairTweak
Imports Microsoft.Win32

Public Class CurrentUserDwordToggle3
    Implements ITweak

    Public Function ValueName() As String Implements ITweak.ValueName
        Return enc.lable_allowlocalcraptoremote
    End Function

    Public Function AltValueName() As String Implements ITweak.AltValueName
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        ' Both the 0 and True arguments are passed through unchanged, and the result is returned
        ' as the on state.
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, enc.regkey_clsid, enc.regvalue_promptondelete, 0, True)
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled

        If value = False Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, enc.regkey_clsid, enc.regvalue_promptondelete, &H0, Microsoft.Win32.RegistryValueKind.DWord)
        Else

            ' On writes 1 and off writes 0, the same number that is passed to IsValueSet above.
            RegistryHelper2.WriteValue(Registry.CurrentUser, enc.regkey_clsid, enc.regvalue_promptondelete, &H1, Microsoft.Win32.RegistryValueKind.DWord)
        End If

    End Sub


    ''' <summary>
    ''' Fixed at construction; Description is Nothing because AltValueName returns Nothing.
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
