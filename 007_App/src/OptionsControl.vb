' After InitializeComponent creates linkPanel, the constructor styles it with DefaultStyle and
' sets the icon.
Partial Public Class OptionsControl
    Inherits ExpandablePanel

    Public Sub New()
        Me.InitializeComponent()

        Me.linkPanel.SetGroup(New DefaultStyle())
        Me.SetIcon(ResourceLoader.b(""))
    End Sub
End Class
