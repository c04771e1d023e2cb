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
End Module
