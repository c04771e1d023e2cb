' A modal dialog: OnFormClosing cancels every close while canClose is False, and only the link or
' the end of the countdown sets it. Each timer tick lowers secondsLeft and shows the previous
' value between bew and bex. The tick that finds zero enables closeButton, stops the timer and
' allows closing. Example: starting at 3, the ticks show 3, 2 and 1, and the fourth tick unlocks
' the dialog.
Namespace RegistryScan
    Partial Public Class CountdownDialog
        Inherits DialogFormBase

#Region " Disposable Support "

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso (Me.components IsNot Nothing) Then
                Me.components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

#Region " Event Handlers "

        Private Sub OnLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Me.canClose = True
            MyBase.Close()
        End Sub

        Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)
            If Me.secondsLeft <= 0 Then
                Me.canClose = True
                Me.closeButton.Enabled = True
                Me.closeButton.Text = Strings2.bev()
                Me.countdownTimer.Enabled = False
            Else
                Me.secondsLeft -= 1
                Me.closeButton.Text = Strings2.bew() & (Me.secondsLeft + 1) & Strings2.bex()
            End If
        End Sub

        Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            If Not Me.canClose Then e.Cancel = True
        End Sub

#End Region

        Public Function ShowAndWait() As DialogResult
            Return MyBase.ShowDialog
        End Function

    End Class
End Namespace
