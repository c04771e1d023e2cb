' Offers a tweak that runs a hidden command instead of touching the registry directly. Its
' IsEnabled always reports False, so the toggle never shows as on, and SetEnabled hands the Decode
' result to RegistryHelper2.RunHiddenCommand.
Imports ITweak = Tweaks.ITitledTweak
Public Class LocalMachineFlagToggle
    Implements ITweak

    Public Function Title() As String Implements ITweak.Title
        Return Decode("", 8)
    End Function

    Public Function Description() As String Implements ITweak.Description
        Return Decode("", 11)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        ' No state is read, so the returned value never reflects what SetEnabled did.
        Return False
    End Function

    Public Sub SetEnabled(value As Boolean) Implements ITweak.SetEnabled
        ' Both branches pass the same argument, so the command run does not depend on value.
        If Not value Then
            RegistryHelper2.RunHiddenCommand(Decode("", 6))
        Else
            RegistryHelper2.RunHiddenCommand(Decode("", 6))
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Description() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    ''' <summary>
    ''' Getting TweakValue therefore always yields False; setting it runs the command.
    ''' </summary>
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class
