Namespace RegistryScan
    ''' <summary>
    ''' Confirmation dialog. Its caller reads DialogResult.
    ''' </summary>
    Public Class ConfirmForm

        Private Sub lnkMoreInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            ' Following the info link counts as a cancel.
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.DialogResult = DialogResult.Cancel
        End Sub

        ''' <summary>
        ''' OK is set before the licence prompt, so the caller gets OK even when it is unlicensed.
        ''' </summary>
        Private Sub lnkAdminMode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Me.DialogResult = DialogResult.OK
            If (Not Licensing.IsLicensed()) Then
                Dim prompt As ResultForm = New ResultForm

                prompt.ShowPrompt()
            End If
            Me.Close()
        End Sub

    End Class
End Namespace
