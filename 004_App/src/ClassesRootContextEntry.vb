' Exposes one on/off setting kept as registry values under HKEY_CLASSES_ROOT through both
' IKeyedTweak and IBooleanTweaker. Key and Name return text from Module1.Decode. Status reads the
' state through RegistryHelper2, and Execute writes the values or removes them. The
' IBooleanTweaker members forward to the IKeyedTweak ones, so both interfaces see the same state.
Imports ITweak = Tweaks.IKeyedTweak
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class ClassesRootContextEntry : Implements ITweak
    Public Function ShellKeyPath() As String Implements ITweak.Key
        Return Module1.Decode("", 2)
    End Function

    Public Function ShellValueName() As String Implements ITweak.Name
        Return Module1.Decode("", 19)
    End Function

    Public Function IsShellRegistered() As Boolean Implements ITweak.Status
        ' The IsValueSet result is inverted here, while the DWORD toggles return it directly.
        Return Not RegistryHelper2.IsValueSet(Registry.ClassesRoot, Module1.Decode("", 3), Module1.Decode("", 3), 0, True)
    End Function

    Public Sub SetShellRegistered(State As Boolean) Implements ITweak.Execute
        ' False writes empty String values, and true removes them through TryDeleteValue instead
        ' of writing a different value.
        If Not State Then
            RegistryHelper2.WriteValue(Registry.ClassesRoot, Module1.Decode("", 8), Module1.Decode("", 8), "", RegistryValueKind.String)
            RegistryHelper2.WriteValue(Registry.ClassesRoot, Module1.Decode("", 8), Module1.Decode("", 8), "", RegistryValueKind.String)
        Else
            RegistryHelper2.TryDeleteValue(Registry.ClassesRoot, Module1.Decode("", 8), Module1.Decode("", 8))
            RegistryHelper2.TryDeleteValue(Registry.ClassesRoot, Module1.Decode("", 8), Module1.Decode("", 8))
        End If
    End Sub



    ''' <summary>
    ''' These initializers run once per instance, so Name and Description keep the text from
    ''' construction, while Value below reaches the registry on every read and write.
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
