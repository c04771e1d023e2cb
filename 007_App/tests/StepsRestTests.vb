' Steps rest: the update page with no server address (the program carries no ZalrozoDTUpdateable url).
Public Class StepsRestTests

    <Fact>
    Public Sub UpdateCheckWithNoServerAddressStopsThePage()
        ' The catalog search runs while the page is built; with no address it fails and nothing catches it.
        Assert.Throws(Of UriFormatException)(Function() New App.Scanning.UpdateForm())
    End Sub
End Class
