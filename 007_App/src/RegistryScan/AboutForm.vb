Namespace RegistryScan
    ''' <summary>
    ''' About dialog, closed by its link.
    ''' </summary>
    Public Class AboutForm

        Private Sub lnkLMMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Me.Close()
        End Sub

        ''' <summary>
        ''' Modal, so the call blocks until the dialog closes.
        ''' </summary>
        Public Shared Sub ShowAbout()
            Using about As New AboutForm
                about.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace
