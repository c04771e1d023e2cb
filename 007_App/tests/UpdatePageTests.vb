' The update page with no server address (the program carries no ZalrozoDTUpdateable url).
Public Class UpdatePageTests

    <Fact>
    Public Sub UpdatePageWithNoServerAddressOpensWithNoUpdates()
        ' The catalog search runs while the page is built; with no address the catalog is empty.
        Using page As New App.Scanning.UpdateForm()
            Assert.Empty(CType(GetType(App.Scanning.UpdateForm).GetField("items", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(page), Array))
        End Using
    End Sub

    ' A finished update run gives its link back, so the update can be started again.
    <Fact>
    Public Sub AFinishedUpdateEnablesItsLinkAgain()
        Using page As New App.Scanning.UpdateForm()
            Dim link = CType(GetType(App.Scanning.UpdateForm).GetField("updateLink", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(page), Control)
            page.CreateControl()
            page.StartUpdateNow()
            Dim waited = Stopwatch.StartNew()
            Do
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            Loop Until link.Enabled OrElse waited.ElapsedMilliseconds > 10000
            Assert.True(link.Enabled)
        End Using
    End Sub
End Class
