' Closes the AboutDialog through its base class when the link label is clicked.
Namespace RegistryScan
    Public Class AboutDialog

        Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            MyBase.Close()
        End Sub

    End Class
End Namespace
