' Exposes an on/off setting kept as a DWORD under HKEY_LOCAL_MACHINE through both IKeyedTweak and
' IBooleanTweaker. Status checks the value with RegistryHelper2.IsValueSet, and Execute writes 1
' or 0. The IBooleanTweaker members forward to these methods.
Imports ITweak = Tweaks.IKeyedTweak
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class LocalMachineDwordToggle : Implements ITweak
    Public Function MachineKeyPath() As String Implements ITweak.Key
        Return Module1.Decode("", 13)
    End Function

    Public Function MachineValueName() As String Implements ITweak.Name
        Return Module1.Decode("", 7)
    End Function

    Public Function IsMachineEnabled() As Boolean Implements ITweak.Status
        Return RegistryHelper2.IsValueSet(Registry.LocalMachine, Module1.Decode("", 8), Module1.Decode("", 8), 0, True)
    End Function

    Public Sub SetMachineEnabled(State As Boolean) Implements ITweak.Execute
        ' True stores 1 and false stores 0. Writing under HKEY_LOCAL_MACHINE usually needs
        ' administrator rights, and RegistryHelper2.WriteValue decides what happens when the write
        ' is refused.
        If Not State Then
            RegistryHelper2.WriteValue(Registry.LocalMachine, Module1.Decode("", 14), Module1.Decode("", 14), 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.LocalMachine, Module1.Decode("", 14), Module1.Decode("", 14), 1, RegistryValueKind.DWord)
        End If
    End Sub



    ''' <summary>
    ''' These are evaluated once per instance, but Value reads and writes the registry each time.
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
