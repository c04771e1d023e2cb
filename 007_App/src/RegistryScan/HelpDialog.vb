' Opens help through HelpLauncher when the link is clicked, then closes this dialog.
Namespace RegistryScan
Partial Public Class HelpDialog

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        HelpLauncher.Open()
        MyBase.Close()
    End Sub

End Class
End Namespace
