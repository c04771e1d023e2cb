' Turns two LocalMachine power values on or off together through ValueFlagHelper. Each ITweak
' member sets BaseKey to LocalMachine before it calls the helper, so the result does not depend on
' which member ran earlier. The IBooleanTweaker members forward to these methods.
Imports ITweak = Tweaks.IValuePairTweak
Imports Microsoft.Win32

Public Class LocalMachineToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function ValueName() As String Implements ITweak.ValueName
        Return enc.lable_disablehibernate
    End Function

    Public Function AltValueName() As String Implements ITweak.AltValueName
        ' Unlike the current user toggles, this returns a category string, so Description is not
        ' Nothing.
        Return enc.category_advanced
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        BaseKey = Registry.LocalMachine
        ' The on state is judged from one value only, although SetEnabled writes two.
        Return ValueFlagHelper.ContainsValueName(True, enc.regkey_controlpower, enc.regvalue_hiberfilesizepercent)
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        BaseKey = Registry.LocalMachine
        ValueFlagHelper.SetFlagByPolicy(True, enc.regkey_controlpower, enc.regvalue_hiberfilesizepercent, value)
        ' The second value gets the same flag so the pair stays in step; IsEnabled never reads
        ' this one.
        ValueFlagHelper.SetFlagByPolicy(True, enc.regkey_controlpower, enc.regvalue_hiberfileenabled, value)
    End Sub


    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).ValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).AltValueName() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class
