' A ready-made stack that fills itself with four fixed choice panels, in order.
Partial Public Class SampleItemStackPanel

#Region " INITIALIZALIZATION "

    Public Sub New()
        InitializeComponent()
        SetTitle("")
        AddItems(New ExpandablePanel() {New ChoicePanelWithLabel(), New ChoicePanel2(), New ChoicePanel(), New FourOptionPanel()})
    End Sub

#End Region

End Class
