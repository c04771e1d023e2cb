Imports ITweak = Tweaks.IPropertyTweak
Imports Microsoft.Win32

Public Class LocalMachineFeatureSwitch
    Inherits RegistryHelper
    Implements ITweak

    Public Property IsEnabled As Boolean Implements ITweak.IsEnabled
        Get
            RegistryHelper.BaseKey = Registry.LocalMachine
            Return RegistryHelper.ValueStringHelper.ValueMatches(Module1.Decode("", 19), Module1.Decode("", 19), Module1.Decode("", 19))
        End Get
        Set(ByVal value As Boolean)
            RegistryHelper.BaseKey = Registry.LocalMachine
            RegistryHelper.ValueStringHelper.WriteStringValue(Module1.Decode("", 9), Module1.Decode("", 9), Module1.Decode("", 9), value)
        End Set
    End Property

    Public ReadOnly Property ValueName As String Implements ITweak.Description
        Get
            Return "-"
        End Get
    End Property

    Public ReadOnly Property SubKeyName As String Implements ITweak.Name
        Get
            Return "adds"
        End Get
    End Property


    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).IsEnabled = value
        End Set
    End Property
End Class
