' The update page with no server address (the program carries no ZalrozoDTUpdateable url).
Public Class UpdatePageTests

    <Fact>
    Public Sub UpdatePageWithNoServerAddressOpensWithNoUpdates()
        ' The catalog search runs while the page is built; with no address the catalog is empty.
        Using page As New App.Scanning.UpdateForm()
            Assert.Empty(CType(GetType(App.Scanning.UpdateForm).GetField("items", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(page), Array))
        End Using
    End Sub
End Class
