Imports Microsoft.Win32
Imports NorlaRia.Interfaces

' A registry toggle of the main window's catalog (slot ep) writes its flag and reads it back.
Public Class RegistryScanToggleTests

    <Fact>
    Public Sub MachineToggleWritesAndReadsBackItsFlag()
        Dim toggle As IBooleanTweaker = New RegistryScan.MachineFlagItem()
        Try
            For Each state As Boolean In {True, False}
                toggle.Value = state
                Assert.Equal(state, toggle.Value)
                ' The hidden key path and value name are blank, so the flag is the hive's default value.
                Assert.Equal(If(state, 1, 0), Registry.LocalMachine.GetValue(String.Empty))
            Next
        Finally
            Registry.LocalMachine.DeleteValue(String.Empty, False)
        End Try
    End Sub

End Class
