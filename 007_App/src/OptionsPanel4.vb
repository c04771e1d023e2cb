''' <summary>
''' Applies the theme text color to the three link groups, wires the checkbox to a handler and each
''' group to its own link source, then sets the panel icon.
''' </summary>
Public Class OptionsPanel4

    Public Sub New()
        Dim key As Integer = 2
        InitializeComponent()

        Dim textColor As Color = Theme.TextColor
        Me.MiddleLinks.ForeColor = textColor
        Me.BottomLinks.ForeColor = textColor
        Me.TopLinks.ForeColor = textColor

        Me.OptionCheckBox.Setting = New CheckHandlerAction()
        Me.OptionCheckBox.BackColor = Me.BackColor
        Me.TopLinks.Source = New PanelLinkAction3()
        Me.BottomLinks.Source = New PanelLinkAction()
        Me.MiddleLinks.Source = New PanelLinkAction2()

        SetIcon(ResourceLoader.GetIcon([Module].Decode("", key)))
    End Sub

End Class
