' Exposes one on/off flag under HKEY_CURRENT_USER through both IKeyedTweak and IBooleanTweaker,
' with ValueFlagHelper doing the registry work. Status checks whether a value exists, and Execute
' sets or clears the flag with SetFlagEnabled. IBooleanTweaker.Value forwards to those two.
Imports ITweak = Tweaks.IKeyedTweak
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class CurrentUserFlagSetting : Inherits RegistryHelper : Implements ITweak
    Public Function FlagKeyPath() As String Implements ITweak.Key
        Return Module1.Decode("", 0)
    End Function

    Public Function FlagValueName() As String Implements ITweak.Name
        ' Returning Nothing also leaves the IBooleanTweaker Description as Nothing.
        Return Nothing
    End Function

    Public Function IsFlagSet() As Boolean Implements ITweak.Status
        ' BaseKey is assigned before each ValueFlagHelper call in both Status and Execute, so
        ' every operation starts from HKEY_CURRENT_USER.
        BaseKey = Registry.CurrentUser
        Return ValueFlagHelper.ValueExists(Module1.Decode("", 6), Module1.Decode("", 6))
    End Function

    Public Sub SetFlag(State As Boolean) Implements ITweak.Execute
        BaseKey = Registry.CurrentUser
        ValueFlagHelper.SetFlagEnabled(Module1.Decode("", 1), Module1.Decode("", 1), State)
    End Sub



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
