' Exposes a per-user on/off tweak whose state is checked and changed through ValueFlagHelper,
' after pointing the inherited BaseKey at HKCU. IsEnabled asks ContainsValueName, and SetEnabled
' passes the requested state to SetFlagByPolicy; both calls pass True as the first argument. Name
' and Description come from KeyPath and ValueName at construction.
Imports ITweak = Tweaks.IKeyPathTweak
Imports Microsoft.Win32

Public Class UserToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function KeyPath() As String Implements ITweak.KeyPath
        Return Decode("", 5)
    End Function

    Public Function ValueName() As String Implements ITweak.ValueName
        Return Decode("", 4)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        BaseKey = Registry.CurrentUser
        Return ValueFlagHelper.ContainsValueName(True, Decode("", 12), Decode("", 12))
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        ' BaseKey is reassigned on every call, so it holds HKCU here whatever an earlier
        ' assignment left in it.
        BaseKey = Registry.CurrentUser
        ValueFlagHelper.SetFlagByPolicy(True, Decode("", 15), Decode("", 15), value)
    End Sub


    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).KeyPath() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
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
