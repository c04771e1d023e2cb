' Shared Show opens a new HelpDialog modally and returns only after it closes.
Namespace RegistryScan
    Public Class HelpDialog

        Public Shared Shadows Sub Show()
            Dim cd As New HelpDialog
            cd.ShowDialog()
        End Sub


        Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            MyBase.Close()
        End Sub

    End Class
End Namespace
