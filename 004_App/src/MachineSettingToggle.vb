' Treats a machine-wide DWORD as an on/off tweak where 0 means enabled, working through
' DwordValueHelper after pointing the inherited BaseKey at HKLM. Enabling writes 0 and disabling
' writes 3. IBooleanTweaker Value forwards to these methods on each access. Name and Description
' are fixed at construction.
Imports ITweak = Tweaks.IKeyPathTweak
Imports Microsoft.Win32

Public Class MachineSettingToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function KeyPath() As String Implements ITweak.KeyPath
        Return Decode("", 0)
    End Function

    Public Function ValueName() As String Implements ITweak.ValueName
        Return Decode("", 10)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        Dim setting As Integer
        ' BaseKey is inherited shared state, assigned just before each DwordValueHelper call
        ' rather than once.
        BaseKey = Registry.LocalMachine
        setting = DwordValueHelper.ReadDwordValue(Decode("", 4), Decode("", 4))
        ' Example: a stored 3 gives False; only exactly 0 reports enabled.
        Return setting = 0
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        Dim setting As Integer = If(value, 0, 3)
        BaseKey = Registry.LocalMachine
        DwordValueHelper.WriteDwordValue(Decode("", 7), Decode("", 7), setting)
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
