Namespace App.Settings
	Partial Public Class ExitCountdownForm

		Private Sub SkipLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
			canClose = True
			Me.Close()
		End Sub

		''' <summary>
		''' The button shows the count before decrementing: starting at 3, ticks show 3, 2, 1, and
		''' the fourth tick enables closing.
		''' </summary>
		Private Sub CountdownTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
			If secondsLeft <= 0 Then
				canClose = True
				closeButton.Enabled = True
				closeButton.Text = Literals.CloseButtonText
				countdownTimer.Enabled = False
			Else
				secondsLeft -= 1
				closeButton.Text = Literals.CountdownPrefix & (secondsLeft + 1) & Literals.CountdownSuffix
			End If
		End Sub

		''' <summary>
		''' Every close attempt is cancelled until the countdown ends or the skip link is used.
		''' </summary>
		Private Sub ExitCountdownForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
			If Not canClose Then e.Cancel = True
		End Sub

		Public Function ShowAndGetResult() As DialogResult
			Return MyBase.ShowDialog()
		End Function

	End Class
End Namespace
