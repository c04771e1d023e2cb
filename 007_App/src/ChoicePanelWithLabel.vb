Public Class ChoicePanelWithLabel
    Inherits ExpandablePanel

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.button1.Setting = New v8()

        Me.button2.Setting = New o1()

        Me.button3.Setting = New cv()

        Me.linkLabel1.LinkAction = New ChoiceLabelHandler()

        Me.linkLabel1.LinkColor = Theme.t

        Me.SetIcon(ResourceLoader.b("наплыв магнита"))

    End Sub


End Class
