Imports Microsoft.Win32

''' <summary>Checks that a registry key under a hive may be changed before it is deleted.</summary>
Public Module ProcessLauncher

    Public Function RunElevatedCommand(ByVal hive As RegistryKey, ByVal path As String) As Boolean
        Try
            Using key As RegistryKey = hive.OpenSubKey(path, True)
                Return key IsNot Nothing
            End Using
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return False
        End Try
    End Function

End Module

''' <summary>Opens a registry key (hive name and path) in the registry editor.</summary>
Public Module dv

    Public Sub a(ByVal path As String, ByVal hive As String)
        Process.Start("regedit.exe", hive & "\" & path)
    End Sub

End Module
