' Presents a machine-wide registry DWORD as an on/off tweak through the key-path tweak interface
' and IBooleanTweaker. The state is read through RegistryHelper2.IsValueSet with 0 and True.
' Turning it on stores 1 and turning it off stores 0, both in HKLM. Name is captured from KeyPath
' during construction. Value forwards every get and set to IsEnabled and SetEnabled.
Imports ITweak = Tweaks.IKeyPathTweak
Imports Microsoft.Win32

Public Class MachineFlagToggle3
    Implements ITweak

    Public Function KeyPath() As String Implements ITweak.KeyPath
        Return Decode("", 3)
    End Function

    Public Function ValueName() As String Implements ITweak.ValueName
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        Return RegistryHelper2.IsValueSet(Registry.LocalMachine, Decode("", 3),
            Decode("", 3), 0, True)
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        If value Then
            RegistryHelper2.WriteValue(Registry.LocalMachine, Decode("", 18),
                Decode("", 18), 1, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.LocalMachine, Decode("", 18),
                Decode("", 18), 0, RegistryValueKind.DWord)
        End If
    End Sub


    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).KeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    ''' <summary>
    ''' ValueName returns Nothing, so this Description is Nothing for this tweak.
    ''' </summary>
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).ValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class
