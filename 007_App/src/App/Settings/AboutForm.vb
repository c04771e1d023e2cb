Namespace App.Settings
	Partial Public Class AboutForm

		Private Sub CloseLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
			Me.Close()
		End Sub

		''' <summary>
		''' Modal: blocks the caller until the about box is closed.
		''' </summary>
		Public Shared Sub ShowAboutDialog()
			Dim dialog As AboutForm
			dialog = New AboutForm()
			dialog.ShowDialog()
			dialog.Dispose()
		End Sub

	End Class
End Namespace
