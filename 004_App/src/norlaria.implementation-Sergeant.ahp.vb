' Exposes an on/off feature setting kept as a DWORD under HKEY_CURRENT_USER through both
' IKeyedTweak and IBooleanTweaker. Status checks the value with RegistryHelper2.IsValueSet, and
' Execute writes 1 or 0. The IBooleanTweaker members forward to both methods.
Imports ITweak = Tweaks.IKeyedTweak
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class CurrentUserFeatureToggle : Implements ITweak
    Public Function FeatureKeyPath() As String Implements ITweak.Key
        Return Module1.Decode("", 1)
    End Function

    Public Function FeatureValueName() As String Implements ITweak.Name
        ' Returning Nothing also leaves the IBooleanTweaker Description as Nothing.
        Return Nothing
    End Function

    Public Function IsFeatureEnabled() As Boolean Implements ITweak.Status
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, Module1.Decode("", 16), Module1.Decode("", 16), 0, True)
    End Function

    Public Sub SetFeatureEnabled(State As Boolean) Implements ITweak.Execute
        ' True writes DWORD 1 and false writes DWORD 0. Both stay under HKEY_CURRENT_USER, so
        ' administrator rights are normally not needed.
        If Not State Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, Module1.Decode("", 2), Module1.Decode("", 2), 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, Module1.Decode("", 2), Module1.Decode("", 2), 1, RegistryValueKind.DWord)
        End If
    End Sub


    ''' <summary>
    ''' These are evaluated once per instance, and Value reads the registry live.
    ''' </summary>
    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Key() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Name() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).Status()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).Execute(value)
        End Set
    End Property
End Class
