''' <summary>
''' Carries one ResourceEntry to event handlers through the public Item field.
''' </summary>
Public Class ItemEventArgs
    Inherits EventArgs

    Public Item As ResourceEntry

    Public Sub New(ByVal p_item As ResourceEntry)
        Item = p_item
    End Sub
End Class
