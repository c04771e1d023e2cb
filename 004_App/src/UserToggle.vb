Imports Microsoft.Win32

Public Class UserToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function KeyPath() As String Implements ITweak.KeyPath
        Return Decode("", 5)
    End Function

    Public Function ValueName() As String Implements ITweak.ValueName
        Return Decode("", 4)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        BaseKey = Registry.CurrentUser
        Return ValueFlagHelper.ContainsValueName(True, Decode("", 12), Decode("", 12))
    End Function

    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        BaseKey = Registry.CurrentUser
        ValueFlagHelper.SetFlagByPolicy(True, Decode("", 15), Decode("", 15), value)
    End Sub

End Class
