''' <summary>
''' Expandable panel that, after InitializeComponent, gives DirList a default path provider and an
''' icon.
''' </summary>
Public Class SourcePickerPanel
    Inherits ExpandablePanel

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        DirList.SetGroup(New DefaultPathProvider())
        SetIcon(ResourceLoader.GetIcon(""))
    End Sub

End Class
