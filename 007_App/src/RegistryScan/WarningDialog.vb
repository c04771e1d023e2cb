Namespace RegistryScan
Public Class WarningDialog

    ''' <summary>
    ''' Closes only after the about box (App.Settings.AboutForm) is closed; if that call throws, the dialog stays open.
    ''' </summary>
    Private Sub LinkAbout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Global.App.Settings.AboutForm.ShowAboutDialog()
        MyBase.Close()
    End Sub

End Class
End Namespace
