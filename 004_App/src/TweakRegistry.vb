''' <summary>
''' Keeps registered TweakItem entries in a private list; duplicates allowed, Unregister removes one
''' match.
''' </summary>
Public Module TweakRegistry
    Private items As New List(Of TweakItem)

    Public Sub Register(item As TweakItem)
        items.Add(item)
    End Sub

    Public Sub Unregister(item As TweakItem)
        items.Remove(item)
    End Sub
End Module
