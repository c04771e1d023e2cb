' Closes the dialog when its link label is clicked.
Namespace App.Dialogs
Partial Public Class CloseableForm

    Private Sub CloseLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ' Calls the base form's Close, ignoring which link was clicked.
        MyBase.Close()
    End Sub

End Class
End Namespace
