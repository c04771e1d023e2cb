' Exposes an on/off setting kept as a DWORD under HKEY_CURRENT_USER through both IKeyedTweak and
' IBooleanTweaker. Status checks the value with RegistryHelper2.IsValueSet, and Execute writes 1
' or 0. The IBooleanTweaker members forward to these methods, so both interfaces see the same
' state.
Imports ITweak = Tweaks.IKeyedTweak
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class CurrentUserDwordToggle : Implements ITweak
    Public Function DwordKeyPath() As String Implements ITweak.Key
        Return Module1.Decode("", 8)
    End Function

    Public Function DwordValueName() As String Implements ITweak.Name
        Return Module1.Decode("", 10)
    End Function

    Public Function IsCurrentUserEnabled() As Boolean Implements ITweak.Status
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, Module1.Decode("", 8), Module1.Decode("", 8), 0, True)
    End Function

    Public Sub SetCurrentUserEnabled(State As Boolean) Implements ITweak.Execute
        ' False writes DWORD 0 and true writes DWORD 1, so the value stays present in both states
        ' and is never deleted.
        If Not State Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, Module1.Decode("", 10), Module1.Decode("", 10), 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, Module1.Decode("", 10), Module1.Decode("", 10), 1, RegistryValueKind.DWord)
        End If
    End Sub


    ''' <summary>
    ''' Key and Name are captured once, at construction, while Value below reaches the registry on
    ''' every access.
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
