Imports Microsoft.Win32

Namespace RegistryScan
    ''' <summary>
    ''' Toggles one flag under HKEY_LOCAL_MACHINE, which is a per-machine setting. Writing it
    ''' generally needs administrator rights.
    ''' </summary>
    Friend Class MachineRegistryTweak
        Inherits TweakBase
        Implements ITweak

#Region "ITweak"
        Public Function GetTitle() As String Implements ITweak.GetTitle
            Return ScanStrings.MachineTweakTitle()
        End Function

        Public Function GetDescription() As String Implements ITweak.GetDescription
            Return ScanStrings.MachineTweakDescription()
        End Function

        Public Function IsApplied() As Boolean Implements ITweak.IsApplied
            ' Key is set to LocalMachine on every call rather than once, so each call uses
            ' LocalMachine.
            Key = Registry.LocalMachine
            Return KeyAccess.Flag(ScanStrings.MachineTweakKeyPath(), ScanStrings.MachineTweakValueName())
        End Function

        Public Sub ApplyChange(ByVal value As Boolean) Implements ITweak.ApplyChange
            Key = Registry.LocalMachine
            KeyAccess.Flag(ScanStrings.MachineTweakKeyPath(), ScanStrings.MachineTweakValueName(), value)
        End Sub
#End Region
    End Class
End Namespace
