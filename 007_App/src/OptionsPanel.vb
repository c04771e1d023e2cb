''' <summary>
''' Gives the panel's six check boxes the theme background colour and binds each to its own handler
''' object through its Setting property, then sets the panel icon from the "options" resource.
''' </summary>
Public Class OptionsPanel

   Public Sub New()

      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      Dim panelColor As Color = Theme.ad
      Me.chkColor.BackColor = panelColor
      Me.chkTheme.BackColor = panelColor
      Me.chkSound.BackColor = panelColor
      Me.chkTray.BackColor = panelColor
      Me.chkStartup.BackColor = panelColor
      Me.chkAutoStart.BackColor = panelColor

      Me.chkAutoStart.Setting = New AutoStartHandler()
      Me.chkStartup.Setting = New StartupHandler()
      Me.chkTray.Setting = New TrayHandler()
      Me.chkSound.Setting = New SoundHandler()
      Me.chkTheme.Setting = New ThemeHandler()
      Me.chkColor.Setting = New ColorHandler()

      Me.SetIcon(ResourceLoader.b("options"))

   End Sub

End Class
