' Reads and writes the flag through Dword.Value under the local machine hive. It uses the same key
' path as MachineRegistryFlag but its own value name.
Imports Microsoft.Win32

Namespace App.Scanning
Friend Class UserRegistryFlag
    Inherits RegistryFlagBase
    Implements IFlagSource

    Public Function GetTitle() As String Implements IFlagSource.GetTitle
        Return ResourceText.UserFlagTitle()
    End Function

    Public Function GetTooltip() As String Implements IFlagSource.GetTooltip
        Return ResourceText.UserFlagTooltip()
    End Function

    Public Function IsEnabled() As Boolean Implements IFlagSource.IsEnabled
        ' Root is assigned on every call before Dword.Value runs, so it is set whichever method is
        ' called first.
        Root = Registry.LocalMachine
        Return Dword.Value(ResourceText.FlagKeyPath(), ResourceText.UserFlagValueName())
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements IFlagSource.SetEnabled
        Root = Registry.LocalMachine
        Dword.Value(ResourceText.FlagKeyPath(), ResourceText.UserFlagValueName(), value)
    End Sub

End Class
End Namespace
