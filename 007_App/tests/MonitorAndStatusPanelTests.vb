Public Class MonitorAndStatusPanelTests

    Private Shared Function Find(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(CType(child, T))
            found.AddRange(Find(Of T)(child))
        Next
        Return found
    End Function

    <Fact>
    Public Sub MonitorPanelListsThisMachinesDrives()
        Dim drives = IO.DriveInfo.GetDrives().Where(Function(d) d.DriveType = IO.DriveType.Fixed AndAlso d.IsReady).Select(Function(d) d.Name).ToList()
        Assert.NotEmpty(drives)
        ' The settings' keys are hidden strings (blank): the monitor's intervals and limits all read key "".
        Dim stored = SettingsStore.Read("")
        SettingsStore.c("", "30")
        Try
            Using panel As New MonitorPanel()
                panel.CreateControl()
                Dim until = Date.Now.AddSeconds(20)
                While Find(Of StatusPanel)(panel).Count < drives.Count AndAlso Date.Now < until
                    Application.DoEvents()
                End While
                Assert.Equal(drives, Find(Of StatusPanel)(panel).Select(Function(p) p.Heading).ToList())
            End Using
        Finally
            SettingsStore.Write("", stored)
        End Try
    End Sub

    <Fact>
    Public Sub LinkStatusPanelShowsTheWarningWhenTheTrialHasExpired()
        SettingsStore.c("_NorlaRia_CS_Version", "")
        Dim node As New TimeBombStore.TreeNode(New String() {""}, New TimeBombStore.DTValue() {
            New TimeBombStore.DTValue("Start", Date.Today.AddDays(-11).ToString("yyyy-MM-dd")),
            New TimeBombStore.DTValue("Expired", "False")})
        Using stream As New IO.MemoryStream()
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, node)
            SettingsStore.c("TimeBomb", Convert.ToBase64String(stream.ToArray()))
        End Using
        LicenseManager.StartLicenseCheck()
        Using form As New Form()
            Dim panel As New LinkStatusPanel()
            form.Controls.Add(panel)
            form.Show()
            panel.StartBackgroundWatch()
            Assert.True(panel.Controls.Find("llPanic", True)(0).Visible)
        End Using
        SettingsStore.c("TimeBomb", "")
    End Sub

End Class
