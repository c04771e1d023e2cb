Namespace RegistryScan
Public Class WarningDialog

    ''' <summary>
    ''' Closes only after AboutForm.ShowAbout returns; if that call throws, the dialog stays open.
    ''' </summary>
    Private Sub LinkAbout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        AboutForm.ShowAbout()
        MyBase.Close()
    End Sub

End Class
End Namespace
