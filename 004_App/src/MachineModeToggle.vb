' Maps a machine-wide DWORD that can hold several numbers onto an on/off tweak: a stored 4 reads
' as enabled. Enabling writes 4 and disabling writes 2, both as DWORDs in HKLM. Name and
' Description are taken from KeyPath and ValueName when the object is built. Value reads or writes
' through IsEnabled and SetEnabled each time.
Imports ITweak = Tweaks.IKeyPathTweak
Imports Microsoft.Win32

Public Class MachineModeToggle
    Implements ITweak

    Public Function KeyPath() As String Implements ITweak.KeyPath
        Return Decode("", 1)
    End Function

    Public Function ValueName() As String Implements ITweak.ValueName
        Return Decode("", 17)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        Dim result As Boolean
        ' Convert.ToInt32 turns a Nothing result into 0, which then counts as disabled.
        Dim startMode As Integer = Convert.ToInt32(RegistryHelper2.ReadValue(Registry.LocalMachine, Decode("", 4),
            Decode("", 4), 0))

        ' Only exactly 4 gives True; 2, 3 or any other number gives False, so a stored 3 reports
        ' off.
        If startMode = 4 Then
            result = True
        ElseIf startMode = 2 Then
            result = False
        Else
            result = False
        End If

        Return result
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        If value Then
            RegistryHelper2.WriteValue(Registry.LocalMachine, Decode("", 8),
                Decode("", 8), 4, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.LocalMachine, Decode("", 8),
                Decode("", 8), 2, RegistryValueKind.DWord)
        End If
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
