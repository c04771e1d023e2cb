Imports Microsoft.Win32

Friend Class RegistryStartupToggle
    Inherits RegistryAccessBase
    Implements ButtonStyle

    Public Function GetValueName() As String Implements ButtonStyle.GetValueName
        Return Decode("", 2)
    End Function

    Public Function GetKeyPath() As String Implements ButtonStyle.GetKeyPath
        Return Decode("", 11)
    End Function

    Public Function IsEnabled() As Boolean Implements ButtonStyle.IsEnabled
        Try
            RegistryAccessBase.CurrentKey = Registry.LocalMachine.OpenSubKey(Decode("", 16))
            Return (RegistryAccessBase.CurrentKey.GetValue(Decode("", 16)) = 3)
        Catch
            Return False
        End Try
    End Function

    Public Sub SetEnabled(ByVal Value As Boolean) Implements ButtonStyle.SetEnabled
        Try
            ' Otwarcie klucza
            RegistryAccessBase.CurrentKey = Registry.LocalMachine.CreateSubKey(Decode("", 17))
            If (Not RegistryAccessBase.CurrentKey Is Nothing) Then
                ' Zapis wartosci
                If (Not Value) Then
                    RegistryAccessBase.CurrentKey.SetValue(Decode("", 17), 0)
                Else
                    RegistryAccessBase.CurrentKey.SetValue(Decode("", 17), 3)
                End If
            End If
        Catch
        End Try
    End Sub
End Class

' ****************************************************************************************************************************************************************
' PRZYCISKI
' ****************************************************************************************************************************************************************

Friend Class PolicyRegistryToggle
    Inherits RegistryAccessBase
    Implements ButtonStyle

    Public Function GetPolicyValueName() As String Implements ButtonStyle.GetValueName
        Return Decode("", 0)
    End Function

    Public Function GetPolicyKeyPath() As String Implements ButtonStyle.GetKeyPath
        Return Decode("", 9)
    End Function

    Public Function IsPolicyEnabled() As Boolean Implements ButtonStyle.IsEnabled
        ' Ustawienie kalucza
        RegistryAccessBase.RootKey = Registry.LocalMachine
        Return (RegistryAccessBase.Accessor.GetFlag(Decode("", 6), Decode("", 6)))
    End Function

    Public Sub SetPolicyEnabled(ByVal Value As Boolean) Implements ButtonStyle.SetEnabled
        ' Ustawienie kalucza
        RegistryAccessBase.RootKey = Registry.LocalMachine
        RegistryAccessBase.Accessor.SetFlag(Decode("", 9), Decode("", 9), Value)
    End Sub
End Class
