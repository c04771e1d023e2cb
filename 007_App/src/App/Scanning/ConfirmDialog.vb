' Closes the dialog from either of two links, setting DialogResult to OK or Cancel first so the
' caller of ShowDialog can tell which was clicked.
Namespace App.Scanning

    Partial Public Class ConfirmDialog

        Private Sub linkOk_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.DialogResult = System.Windows.Forms.DialogResult.OK
            MyBase.Close()
        End Sub

        Private Sub linkCancel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.DialogResult = System.Windows.Forms.DialogResult.Cancel
            MyBase.Close()
        End Sub

    End Class

End Namespace
