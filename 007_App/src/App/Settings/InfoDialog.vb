Namespace App.Settings
	Partial Public Class InfoDialog

		Private Shared messages As String() = Literals.MessageList.Split(New Char(){Chr(10)})
		''' <summary>
		''' Codes pair with messages by index, so both lists must keep the same order and
		''' MessageList needs at least as many lines as there are codes.
		''' </summary>
		Private Shared messageCodes As Integer() = New Integer(){1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 190, 190, 191, 192, 193, 194, 195, 196, 197, 198, 199, 200, 201, 202, 203, 204, 205, 206, 207, 208, 209, 220, 221, 222, 223, 224, 225, 226, 227, 228, 230, 231, 240, 250}

		Private Sub Item_Click(ByVal sender As Object, ByVal e As System.EventArgs)
			MessageBox.Show(CType(sender, Control).Text, Literals.InfoTitle)
		End Sub

		Private Sub Item_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
			hintLabel.Text = Nothing
		End Sub

		Private Sub Item_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
			' Tag is expected to hold the hint text; a non-string Tag makes DirectCast throw.
			hintLabel.Text = DirectCast(CType(sender, Control).Tag, String)
		End Sub

		''' <summary>
		''' First match wins, so the repeated 190 always yields the earlier line; an unknown code
		''' returns Nothing.
		''' </summary>
		Private Shared Function GetMessage(ByVal code As Integer) As String
			For index As Integer = 0 To messageCodes.Length - 1 Step 1
				If messageCodes(index) = code Then
					Return messages(index)
				End If
			Next index
			Return Nothing
		End Function

	End Class
End Namespace
