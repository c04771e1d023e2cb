''' <summary>
''' Exception type with only a parameterless constructor.
''' </summary>
Friend Class PanelException
    Inherits Exception

    Public Sub New()
    End Sub
End Class
