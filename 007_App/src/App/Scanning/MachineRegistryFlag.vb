' A flag stored as a value under the local machine registry key named by ResourceText. It counts
' as enabled only when that value equals 3, and SetEnabled writes either 3 or 0.
Imports Microsoft.Win32

Namespace App.Scanning
Friend Class MachineRegistryFlag
    Inherits RegistryFlagBase
    Implements IFlagSource

    Public Function GetTitle() As String Implements IFlagSource.GetTitle
        Return ResourceText.MachineFlagTitle()
    End Function

    Public Function GetTooltip() As String Implements IFlagSource.GetTooltip
        Return ResourceText.MachineFlagTooltip()
    End Function

    Public Function IsEnabled() As Boolean Implements IFlagSource.IsEnabled
        Try
            ' If the subkey is missing, OpenSubKey returns Nothing, the next call throws, and the
            ' catch returns False.
            Key = Registry.LocalMachine.OpenSubKey(ResourceText.FlagKeyPath())
            If (Key.GetValue(ResourceText.MachineFlagValueName()) = 3) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements IFlagSource.SetEnabled
        Try
            ' CreateSubKey opens the key for writing and creates it when it is absent. Any
            ' exception here is swallowed, so the caller gets no error.
            Key = Registry.LocalMachine.CreateSubKey(ResourceText.FlagKeyPath())
            If value Then
                Key.SetValue(ResourceText.MachineFlagValueName(), 3)
            Else
                Key.SetValue(ResourceText.MachineFlagValueName(), 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
