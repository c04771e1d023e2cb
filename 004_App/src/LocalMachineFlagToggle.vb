Public Class LocalMachineFlagToggle
    Implements ITweak

    Public Function Title() As String Implements ITweak.Title
        Return Decode("", 8)
    End Function

    Public Function Description() As String Implements ITweak.Description
        Return Decode("", 11)
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        Return False
    End Function

    Public Sub SetEnabled(value As Boolean) Implements ITweak.SetEnabled
        If Not value Then
            RegistryHelper2.RunHiddenCommand(Decode("", 6))
        Else
            RegistryHelper2.RunHiddenCommand(Decode("", 6))
        End If
    End Sub
End Class
