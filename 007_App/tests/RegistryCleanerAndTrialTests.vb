Imports Microsoft.Win32

Public Class RegistryCleanerAndTrialTests

    Private Shared Function ScanPage(ByVal page As SettingsPage) As PageBinding(Of RegistryRemovalItem)
        ' The page runs its checked jobs; the third (RegistryScanner5) reports HKCR keys that hold nothing.
        page.RunScan()
        Dim until = Date.Now.AddSeconds(60)
        While page.GetPages().Any(Function(p) p.Worker.IsRunning()) AndAlso Date.Now < until
            Threading.Thread.Sleep(20)
        End While
        Return page.GetPages()(2)
    End Function

    <Fact>
    Public Sub RegistryCleanerFindsAnEmptyClassKeyAndDeletesItWhenChecked()
        ' A deleted entry joins the ignore list, which outlives the run: each run makes its own key.
        Dim name As String = "norlaria6b" & Guid.NewGuid().ToString("N")
        Registry.ClassesRoot.CreateSubKey(name).Close()
        Using page As New SettingsPage()
            Assert.Contains(ScanPage(page).Items, Function(i) i.KeyPath2 = name)
            page.RemoveChecked()
        End Using
        Assert.Null(Registry.ClassesRoot.OpenSubKey(name))
    End Sub

    <Fact>
    Public Sub RegistryCleanerSkipsWhatIsInTheIgnoreListAndReportsAFailedDelete()
        Registry.ClassesRoot.CreateSubKey("norlaria6bignored").Close()
        PairListStore.Load()
        PairListStore.AddPair("", "norlaria6bignored")
        Using page As New SettingsPage()
            Assert.DoesNotContain(ScanPage(page).Items, Function(i) i.KeyPath2 = "norlaria6bignored")
        End Using
        Registry.ClassesRoot.DeleteSubKey("norlaria6bignored")
        ' The key is gone before its removal runs: the failure is logged, not thrown.
        Call New RegistryRemovalItem("", "norlaria6bgone", "", "", "").Run()
    End Sub

    <Fact>
    Public Sub TrialStartsCountsDaysExpiresAndNoKeyIsAccepted()
        SettingsStore.c("TimeBomb", "")
        SettingsStore.c("_NorlaRia_CS_Version", "")
        LicenseManager.StartLicenseCheck()
        Assert.Equal(10, LicenseManager.DaysLeft)
        Assert.False(LicenseManager.TryActivate("id", "any key"))
        Assert.False(LicenseManager.IsLicensed)

        ' A trial that started eleven days ago has expired.
        Dim node As New TimeBombStore.TreeNode(New String() {""}, New TimeBombStore.DTValue() {
            New TimeBombStore.DTValue("Start", Date.Today.AddDays(-11).ToString("yyyy-MM-dd")),
            New TimeBombStore.DTValue("Expired", "False")})
        Using stream As New IO.MemoryStream()
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, node)
            SettingsStore.c("TimeBomb", Convert.ToBase64String(stream.ToArray()))
        End Using
        LicenseManager.StartLicenseCheck()
        Assert.True(LicenseManager.IsExpired)
        Assert.False(LicenseManager.HasDaysLeft)
    End Sub

    <Fact>
    Public Sub VersionMarkerForcesExpiry()
        SettingsStore.c("TimeBomb", "")
        SettingsStore.c("_NorlaRia_CS_Version", "")
        LicenseManager.StartLicenseCheck()
        SettingsStore.c("_NorlaRia_CS_Version", "1")
        Try
            LicenseManager.TryActivate("id", "key")
            LicenseManager.StartLicenseCheck()
            Assert.True(LicenseManager.IsExpired)
        Finally
            SettingsStore.c("_NorlaRia_CS_Version", "")
            SettingsStore.c("TimeBomb", "")
        End Try
    End Sub

End Class
