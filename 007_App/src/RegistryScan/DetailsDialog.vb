' Dialog whose help link shows the help dialog and then closes this one; Dispose releases the
' designer components before the base form is disposed.
Namespace RegistryScan
Partial Public Class DetailsDialog
    Inherits DialogFormBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub HelpLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        HelpDialog.Show()
        Close()
    End Sub
End Class
End Namespace
