Namespace RegistryScan
    ''' <summary>
    ''' Notice dialog, closed through its own link.
    ''' </summary>
    Public Class NoticeForm

        Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
            Me.Close()
        End Sub

    End Class
End Namespace
