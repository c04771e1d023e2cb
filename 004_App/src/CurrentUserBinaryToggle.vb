' Toggles a flag under HKEY_CURRENT_USER through the inherited RegistryHelper, treating "value
' exists" as enabled. Every call sets the shared BaseKey first, so the order of calls across
' toggles never leaves a stale hive in place; the private IBooleanTweaker members wrap the ITweak
' methods.
Imports ITweak = Tweaks.ITitledTweak
Imports Microsoft.Win32

Public Class CurrentUserBinaryToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function Title() As String Implements ITweak.Title
        Return Decode("", 9)
    End Function

    Public Function Description() As String Implements ITweak.Description
        Return Decode("", 19)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        ' Without this line the read would use whichever hive another toggle selected last,
        ' possibly HKEY_LOCAL_MACHINE.
        RegistryHelper.BaseKey = Registry.CurrentUser
        Return RegistryHelper.ValueFlagHelper.ValueExists(Decode("", 4), Decode("", 4))
    End Function

    Public Sub SetEnabled(value As Boolean) Implements ITweak.SetEnabled
        RegistryHelper.BaseKey = Registry.CurrentUser
        RegistryHelper.ValueFlagHelper.SetFlagEnabled(Decode("", 6), Decode("", 6), value)
    End Sub

    ''' <summary>
    ''' Name and Description snapshots are taken at construction, so a later change in what Title or
    ''' Description returns is not reflected here.
    ''' </summary>
    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Description() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class
