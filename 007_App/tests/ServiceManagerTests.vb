Imports System.ServiceProcess

Public Class ServiceManagerTests

    ' The Start button loads the services of this machine; where the runtime has no service
    ' control (Mono), ServiceController's own error comes out of the click.
    <Fact>
    Public Sub StartButtonLoadsTheServiceList()
        Using form As New ServiceManagerForm()
            Dim list = CType(form.Controls.Find("ServiceListView", True)(0), ListView)
            Dim start = CType(form.Controls.Find("ToolStrip1", True)(0), ToolStrip).Items("StartService")
            Dim services As ServiceController() = Nothing
            Try
                services = ServiceController.GetServices()
            Catch ex As NotImplementedException
                Assert.Throws(Of NotImplementedException)(Sub() start.PerformClick())
                Return
            End Try
            start.PerformClick()
            Assert.Equal(services.Length, list.Items.Count)
        End Using
    End Sub

End Class
