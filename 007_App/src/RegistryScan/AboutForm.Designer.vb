Namespace RegistryScan
    Partial Public Class AboutForm
        Inherits Base

#Region "             -------------- COMPONENT INTERFACE ------------------               "
        Private components As System.ComponentModel.IContainer

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
#End Region

    End Class
End Namespace
