' Handles this dialog's close link by closing the form.
Namespace App.Scanning
    Public Class InfoDialog

        Private Sub OnCloseLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            MyBase.Close()
        End Sub

    End Class
End Namespace
