Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Public Class TrialExpiryTests

    Private Shared Function Stored() As TimeBombStore.TreeNode
        Using stream As New MemoryStream(Convert.FromBase64String(SettingsStore.a("TimeBomb")))
            Return CType(New BinaryFormatter().Deserialize(stream), TimeBombStore.TreeNode)
        End Using
    End Function

    Private Shared Sub Store(ByVal start As Date, ByVal node As TimeBombStore.TreeNode)
        node.Values.First(Function(v) v.ID = "Start").Value = start.ToString("yyyy-MM-dd")
        Using stream As New MemoryStream()
            Call New BinaryFormatter().Serialize(stream, node)
            SettingsStore.c("TimeBomb", Convert.ToBase64String(stream.ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub AnExpiredTrialStaysExpiredWhenTheClockIsPutBack()
        SettingsStore.c("_NorlaRia_CS_Version", "")
        SettingsStore.c("TimeBomb", "")
        LicenseManager.StartLicenseCheck()
        Try
            ' First run eleven days ago: expired.
            Store(Date.Today.AddDays(-11), Stored())
            LicenseManager.StartLicenseCheck()
            Assert.True(LicenseManager.IsExpired)
            ' The clock put back eleven days: today is the first run's date again.
            Store(Date.Today, Stored())
            LicenseManager.StartLicenseCheck()
            Assert.True(LicenseManager.IsExpired)
            Assert.Equal(0, LicenseManager.DaysLeft)
        Finally
            SettingsStore.c("TimeBomb", "")
        End Try
    End Sub

End Class
