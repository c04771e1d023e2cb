Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class CurrentUserFlagSetting : Inherits RegistryHelper : Implements ITweak
    Public Function FlagKeyPath() As String Implements ITweak.Key
        Return Module1.Decode("", 0)
    End Function

    Public Function FlagValueName() As String Implements ITweak.Name
        Return Nothing
    End Function

    Public Function IsFlagSet() As Boolean Implements ITweak.Status
        BaseKey = Registry.CurrentUser
        Return ValueFlagHelper.ValueExists(Module1.Decode("", 6), Module1.Decode("", 6))
    End Function

    Public Sub SetFlag(State As Boolean) Implements ITweak.Execute
        BaseKey = Registry.CurrentUser
        ValueFlagHelper.SetFlagEnabled(Module1.Decode("", 1), Module1.Decode("", 1), State)
    End Sub


End Class
