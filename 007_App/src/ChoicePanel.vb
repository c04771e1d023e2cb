Public Class ChoicePanel

    Public Sub New()

        ' Required for Windows.Forms Class Composition Designer support
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        CSharpEditor1.Setting = New SelectionHandler
        HTMLView1.Setting = New ChoiceListener
        ShellEdit1.Setting = New ChoiceObserver
        RegEdit1.Setting = New ChoiceValidator
        Me.SetIcon(ResourceLoader.b(Decode("", 3)))
    End Sub

End Class
