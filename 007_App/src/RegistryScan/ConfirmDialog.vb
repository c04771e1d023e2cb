' Asks for a yes or no answer. The link and the No button leave DialogResult as Cancel. Yes sets
' OK and, when AdminChecker reports no admin rights, shows a CountdownDialog and waits for it
' before closing.
Namespace RegistryScan
    Public Class ConfirmDialog

        Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            MyBase.Close()

        End Sub

        Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Close is not called here; on a form shown modally, setting DialogResult is enough to
            ' close it.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Sub

        Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            If Not AdminChecker.IsAdmin Then
                Dim ac As New CountdownDialog
                ac.ShowAndWait()
            End If
            MyBase.Close()

        End Sub

    End Class
End Namespace
