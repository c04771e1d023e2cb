Public Class SettingsPanel2

   Public Sub New()

      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      Dim items(1) As ExpandablePanel
      items(0) = New OptionsPanel3()
      items(1) = New FourChoicePanel()
      Me.AddItems(items)
      Me.SetAutoLayout(True)

   End Sub

End Class
