' The colours of the tool pages, taken from the program's palette in NorlaRia.Base's AppInfo.
Public Module Theme
    Public ReadOnly y As Color = AppInfo.DarkTextColor
    Public ReadOnly ad As Color = AppInfo.LightBackgroundColor
    Public ReadOnly t As Color = AppInfo.LinkTextColor
    Public ReadOnly w As Color = AppInfo.LinkTextColor
    Public ReadOnly x As Color = AppInfo.BlueAccentColor
    Public ReadOnly LinkColor As Color = AppInfo.LinkTextColor
    Public ReadOnly TextColor As Color = AppInfo.TextColor
    Public ReadOnly ColorMain As Color = AppInfo.BlueAccentColor
    Public ReadOnly ColorInfo As Color = AppInfo.SteelBlueColor
    Public ReadOnly ColorOptionPanel As Color = AppInfo.PanelColor
    Public ReadOnly PanelBackColor As Color = AppInfo.PanelColor
    Public ReadOnly FrameColor As Color = AppInfo.HighlightColor
    Public ReadOnly HeaderBackColor As Color = AppInfo.FormBaseColor
    Public ReadOnly HeaderForeColor As Color = AppInfo.DarkTextColor
    Public ReadOnly HoverForeColor As Color = AppInfo.BlueAccentColor
    Public ReadOnly HoverTextColor As Color = AppInfo.BlueAccentColor
    Public ReadOnly HealColor As Color = AppInfo.VioletAccentColor
    Public ReadOnly TitleBackColor As Color = AppInfo.FormBaseColor
    Public ReadOnly TitleForeColor As Color = AppInfo.DarkTextColor
    ' The program's own texts (names, version parts, web addresses) are hidden: their getters give String.Empty.
    Public ReadOnly Property a As String = String.Empty
    Public ReadOnly Property c As String = String.Empty
    Public ReadOnly Property d As String = String.Empty
    Public ReadOnly Property g As String = String.Empty
    Public ReadOnly Property i As String = String.Empty
    Public ReadOnly Property j As String = String.Empty
    Public ReadOnly Property k As String = String.Empty
    Public ReadOnly Property r As String = String.Empty
    Public ReadOnly Property al As String = String.Empty
    ' The program's data folder (the list of unselected items is kept there).
    Public ReadOnly Property o As String
        Get
            Return AppInfo.DataFolder
        End Get
    End Property
    Public ReadOnly AccentColor As Color = AppInfo.AccentColor
    Public ReadOnly HelpLinkText As Color = AppInfo.LinkTextColor
    Public ReadOnly ItemColor As Color = AppInfo.LinkTextColor
    Public ReadOnly DescriptionColor As Color = AppInfo.TextColor
    Public ReadOnly HighlightColor As Color = AppInfo.HighlightColor
    Public ReadOnly SecondaryTextColor As Color = AppInfo.TextColor
    Public ReadOnly v As Color = AppInfo.LinkTextColor
    Public ReadOnly Property ProductTitle As String = String.Empty
    Public ReadOnly Property Version As String = String.Empty
    Public ReadOnly Property Build As String = String.Empty
    Public ReadOnly Property Edition As String = String.Empty
    ' The disk monitor and its settings form.
    Public ReadOnly Form As Color = AppInfo.PanelColor
    Public ReadOnly Text As Color = AppInfo.TextColor
    Public ReadOnly Link As Color = AppInfo.LinkTextColor
    Public ReadOnly LinkText As Color = AppInfo.LinkTextColor
    Public ReadOnly FormBackground As Color = AppInfo.PanelColor
    Public ReadOnly ControlText As Color = AppInfo.TextColor
    Public StatusText As String = String.Empty
    ' The tweak and option panels.
    Public ReadOnly StyleBackground1 As Color = AppInfo.PanelColor
    Public ReadOnly StyleTextColor1 As Color = AppInfo.TextColor
    Public ReadOnly Property FirstValue As String = String.Empty
    Public ReadOnly Property SecondValue As String = String.Empty
End Module
