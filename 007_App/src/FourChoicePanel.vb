Public Class FourChoicePanel
    Inherits ExpandablePanel

    Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.button1.Setting = New rt()

        Me.button2.Setting = New vt()

        Me.button3.Setting = New zk()

        Me.button4.Setting = New bl()


        Me.SetIcon(ResourceLoader.b("скорость"))

    End Sub


End Class
