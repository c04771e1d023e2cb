''' <summary>
''' Sets up the controls, gives CategoryLinks a text handler, then sets the panel icon.
''' </summary>
Public Class DescriptionPanel

    Public Sub New()
        Dim key As Integer = 19
        InitializeComponent()
        Me.CategoryLinks.SetGroup(New TextHandlerAction())
        SetIcon(ResourceLoader.GetIcon([Module].Decode("", key)))
    End Sub

End Class
