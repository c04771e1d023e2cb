' Turns one HKEY_CURRENT_USER registry value on or off through the inherited RegistryHelper's
' ValueFlagHelper, exposed through INamedStatusTweak and adapted to IBooleanTweaker. Status is
' whether a value exists, and the description returned is itself a path resource string.
Imports ITweak = Tweaks.INamedStatusTweak
Public Class CurrentUserPathToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function GetUserPathName() As String Implements ITweak.GetName
        Return ResX("Display_DisableWindowSystemSnapshot_Name")
    End Function

    Public Function GetUserSubPathName() As String Implements ITweak.GetComment
        Return ResX("Display_DisableWindowSystemSnapshot_Path")
    End Function

    Public Function IsUserPathEnabled() As Boolean Implements ITweak.GetStatus
        ' BaseKey is assigned before each helper call, so the lookup that follows targets the
        ' current-user hive whatever it was last set to.
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        Return RegistryHelper.ValueFlagHelper.ValueExists(Decode("", 0), Decode("", 0))
    End Function

    Public Sub SetUserPathEnabled(ByVal value As Boolean) Implements ITweak.SetStatus
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        ' The Boolean is passed straight through; SetFlagEnabled decides what enabling or
        ' disabling actually writes.
        RegistryHelper.ValueFlagHelper.SetFlagEnabled(Decode("", 15), Decode("", 15), value)
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).GetName() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).GetComment() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).GetStatus()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetStatus(value)
        End Set
    End Property
End Class
