' Closes the notice dialog when its link is clicked.
Namespace RegistryScan
Public Class NoticeDialog

    Private Sub LinkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MyBase.Close()
    End Sub

End Class
End Namespace
