' Sets up the about panel after designer initialization: themed link colour, a formatted link
' action and an icon.
Partial Public Class AboutPanel

	Public Sub New()
		InitializeComponent()
		updateAddress.LinkColor = Theme.LinkColor
		updateAddress.LinkAction = New TextLinkAction(String.Format([Module].Decode("", 2), [Module].Decode("", 2), Theme.FirstValue, Theme.SecondValue))
		SetIcon(ResourceLoader.GetIcon([Module].Decode("", 2)))
	End Sub

End Class
