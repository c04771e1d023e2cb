Imports System.ServiceProcess

Public Class ServiceManagerTests

    ' Opening the form loads the services of this machine; where the runtime has no service
    ' control (Mono), the form's own message box comes up instead and the list stays empty.
    <Fact>
    Public Sub OpeningTheFormLoadsTheServiceList()
        Using form As New ServiceManagerForm()
            Dim list = CType(form.Controls.Find("ServiceListView", True)(0), ListView)
            Dim services As ServiceController() = {}
            Dim failed = False
            Try
                services = ServiceController.GetServices()
            Catch ex As NotImplementedException
                failed = True
            End Try
            Dim boxes = 0
            Dim closer As New Timer() With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) f IsNot form).ToList()
                                            boxes += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            form.Show()
            closer.Stop()
            Assert.Equal(services.Length, list.Items.Count)
            Assert.Equal(failed, boxes > 0)
        End Using
    End Sub

End Class
