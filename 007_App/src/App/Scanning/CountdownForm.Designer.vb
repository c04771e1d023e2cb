Namespace App.Scanning
Partial Public Class CountdownForm
    Inherits FormBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Clean up any resources being used.
        If disposing Then
            If Not (ayb Is Nothing) Then
                ayb.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub CloseLink_LinkClicked(ByVal sender As System.Object, _
                  ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ayg = True
        MyBase.Close()
    End Sub

    Private Sub CountdownTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not (ayh > 0) Then
            ayg = True
            ayd.Enabled = True
            ayd.Text = ResourceText.eeh()
            ayf.Enabled = False
        Else
            ayh -= 1
            ayd.Text = String.Concat(ResourceText.eei(), ayh + 1, ResourceText.eej())
        End If
    End Sub

    Private Sub CountdownForm_FormClosing(ByVal sender As System.Object, _
       ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If ayg = False Then
            e.Cancel = True
        End If

    End Sub

    Public Function ShowCountdownDialog() As DialogResult
        Return MyBase.ShowDialog()
    End Function

End Class
End Namespace
