Friend Class NotifyingSetting
	Implements ButtonStyle

	Public Event Changed As EventHandler

	Private _title As String
	Private _description As String
	Private _value As Boolean

	Public Sub New(ByVal title As String, ByVal description As String, ByVal value As Boolean)
		_title = title
		_description = description
		_value = value
	End Sub

	Public Function Name() As String Implements ButtonStyle.Name
		Return _title
	End Function

	Public Function Title() As String Implements ButtonStyle.Title
		Return _description
	End Function

	Public Function IsEnabled() As Boolean Implements ButtonStyle.IsEnabled
		Return _value
	End Function

	Public Sub SetEnabled(ByVal value As Boolean) Implements ButtonStyle.SetEnabled
		_value = value
		If value Then
			RaiseEvent Changed(Me, EventArgs.Empty)
		End If
	End Sub
End Class
