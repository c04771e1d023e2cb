' The log link opens the log viewer first, then closes this dialog.
Namespace App.Scanning
    Public Class WarningDialog

        Private Sub OnLogLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            LogViewer.Open()
            MyBase.Close()
        End Sub

    End Class
End Namespace
