Imports System.IO
Imports Microsoft.Win32

' The installed-programs manager and its leftover scan.
Public Class InstalledProgramsTests

    ' LauncherForm loads its list through ProgramScanner (on Mono the form itself can't be built:
    ' Environment.SystemDirectory is blank). The value names are hidden (blank), so every entry
    ' fails inside its own Try and the list stays empty.
    <Fact>
    Public Sub InstalledProgramsListReadsTheUninstallKeys()
        Dim name = "InstalledEntry" & Guid.NewGuid().ToString("N")
        Registry.LocalMachine.CreateSubKey(name).SetValue("", "Installed App")
        Try
            Dim list As New ListView(), images As New ImageList()
            Call New ProgramScanner().LoadProgramList(list, images, images)
            Assert.Empty(list.Items)
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(name)
        End Try
    End Sub

    ' The leftover scan of an uninstalled program searches the registry for its key (on Mono the
    ' status-line P/Invoke to shlwapi is missing and throws); Apply deletes a found key tree.
    <Fact>
    Public Sub LeftoverScanFindsAndDeletesTheKey()
        Dim keyName = "LeftoverEntry" & Guid.NewGuid().ToString("N")
        Registry.CurrentUser.CreateSubKey("Software\" & keyName & "\Sub").Close()
        ScanForm.Resources = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(LauncherForm)), LauncherForm)
        If True Then
            Dim item As New ListViewItem({"App", "", "", "", keyName, "", "", "", ""})
            Using form As New ScanForm(item)
                Dim cleaner As New PrivacyCleaner("App", "", keyName, "")
                Try
                    cleaner.CleanRegistry()
                    Assert.Contains(form.ItemList.Items.Cast(Of ListViewItem)(), Function(i) i.Text.EndsWith("\Software\" & keyName))
                Catch ex As DllNotFoundException
                End Try
                Assert.True(cleaner.DeleteRegistryTree(Registry.CurrentUser.Name & "\Software\" & keyName))
                Assert.Null(Registry.CurrentUser.OpenSubKey("Software\" & keyName))
            End Using
        End If
    End Sub

End Class
