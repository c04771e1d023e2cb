' Holds two HKEY_CURRENT_USER on/off settings with the same INamedStatusTweak-to-IBooleanTweaker
' adapter shape. CurrentUserToggle goes through the inherited RegistryHelper and must set BaseKey
' before each lookup. DwordToggle calls RegistryHelper2 and passes the hive explicitly on every
' call. Both return Nothing as their comment, so their IBooleanTweaker Description is Nothing.
Imports ITweak = Tweaks.INamedStatusTweak
Public Class CurrentUserToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function GetUserKeyName() As String Implements ITweak.GetName
        Return ResX("Explorer_DisableMyComputerVisitedHistory_Name")
    End Function

    Public Function GetUserAltKeyName() As String Implements ITweak.GetComment
        Return Nothing
    End Function

    Public Function IsUserEnabled() As Boolean Implements ITweak.GetStatus
        ' BaseKey is reset on each call so the existence check runs under the current-user hive;
        ' the path is a resource string and the value name is decoded.
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        Return RegistryHelper.ValueFlagHelper.ValueExists(ResX("Explorer_DisableMyComputerVisitedHistory_Path"), Decode("", 11))
    End Function

    Public Sub SetUserEnabled(ByVal value As Boolean) Implements ITweak.SetStatus
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        RegistryHelper.ValueFlagHelper.SetFlagEnabled(ResX("Explorer_DisableMyComputerVisitedHistory_Path"), Decode("", 1), value)
    End Sub

    ''' <summary>
    ''' Initializers run once at construction, capturing the name and the Nothing description; Value
    ''' is not cached and re-reads the registry on every get.
    ''' </summary>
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

Public Class DwordToggle
    Implements ITweak

    Public Function GetDwordKeyName() As String Implements ITweak.GetName
        Return ResX("Explorer_DisablePowerMenuItemAccess_Name")
    End Function

    Public Function GetDwordAltKeyName() As String Implements ITweak.GetComment
        Return Nothing
    End Function

    ''' <summary>
    ''' Delegates the on/off test to IsValueSet with the hive, the resource path, a decoded value
    ''' name and the arguments 0 and True. No RegistryHelper state is involved, so no BaseKey setup
    ''' is needed.
    ''' </summary>
    Public Function IsDwordEnabled() As Boolean Implements ITweak.GetStatus
        Return RegistryHelper2.IsValueSet(Microsoft.Win32.Registry.CurrentUser, ResX("Explorer_DisablePowerMenuItemAccess_Path"), _
                                          Decode("", 4), 0, True)
    End Function

    Public Sub SetDwordEnabled(ByVal value As Boolean) Implements ITweak.SetStatus
        ' Writes a DWORD of 0 for False and 1 for True under the same resource path, so the two
        ' branches differ only in the stored number.
        If Not value Then
            RegistryHelper2.WriteValue(Microsoft.Win32.Registry.CurrentUser, ResX("Explorer_DisablePowerMenuItemAccess_Path"), _
                                       Decode("", 13), 0, Microsoft.Win32.RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Microsoft.Win32.Registry.CurrentUser, ResX("Explorer_DisablePowerMenuItemAccess_Path"), _
                                       Decode("", 13), 1, Microsoft.Win32.RegistryValueKind.DWord)
        End If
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
