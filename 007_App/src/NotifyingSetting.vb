''' <summary>
''' Holds a boolean tweak in memory, with a name and description fixed at construction, and serves
''' IBooleanTweaker without touching any store. Setting Value stores the new state and raises
''' Changed only when it is True. Assigning False updates silently, and assigning True again raises
''' the event again because no comparison is made.
''' </summary>
Friend Class NotifyingSetting
	Implements IBooleanTweaker

	Public Event Changed As EventHandler

	Private _title As String
	Private _description As String
	Private _value As Boolean

	Public Sub New(ByVal title As String, ByVal description As String, ByVal value As Boolean)
		_title = title
		_description = description
		_value = value
	End Sub

	Public ReadOnly Property Name() As String Implements IBooleanTweaker.Name
	Get
		Return _title
	End Get
	End Property

	Public ReadOnly Property Title() As String Implements IBooleanTweaker.Description
	Get
		Return _description
	End Get
	End Property

	Public Function IsEnabled() As Boolean
		Return _value
	End Function

	Public Sub SetEnabled(ByVal value As Boolean)
		_value = value
		If value Then
			RaiseEvent Changed(Me, EventArgs.Empty)
		End If
	End Sub
	Public Property Value() As Boolean Implements IBooleanTweaker.Value
	    Get
	        Return IsEnabled()
	    End Get
	    Set(ByVal value As Boolean)
	        SetEnabled(value)
	    End Set
	End Property

End Class
