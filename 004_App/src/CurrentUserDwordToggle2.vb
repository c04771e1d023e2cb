' Maps a boolean onto a DWORD under HKEY_CURRENT_USER through the static RegistryHelper2, writing
' 1 for on and 0 for off. No shared base key is involved, since the hive is passed on every call,
' and the private IBooleanTweaker members forward to the ITweak methods.
Imports ITweak = Tweaks.ITitledTweak
Imports Microsoft.Win32

Public Class CurrentUserDwordToggle2
    Implements ITweak

    Public Function Title() As String Implements ITweak.Title
        Return Decode("", 18)
    End Function

    Public Function Description() As String Implements ITweak.Description
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        ' The result depends on IsValueSet's handling of its 0 and True arguments; this class only
        ' relays them.
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, Decode("", 15), Decode("", 15), 0, True)
    End Function

    Public Sub SetEnabled(value As Boolean) Implements ITweak.SetEnabled
        ' Both branches write the same key and value name as a DWORD; only the data differs: False
        ' gives 0, True gives 1.
        If Not value Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, Decode("", 15), Decode("", 15), 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, Decode("", 15), Decode("", 15), 1, RegistryValueKind.DWord)
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Description() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    ''' <summary>
    ''' Reads and writes go straight to the registry each time; no value is cached in the object.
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
