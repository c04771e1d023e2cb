''' <summary>
''' Builds the controls, colors every link with the theme link color, and gives each link its own
''' show action. RefreshLink instead gets a ControlRefresher holding the other eleven links, so its
''' action works on them as a group.
''' </summary>
Public Class LinkListPanel

    Public Sub New()
        Dim key As Integer = 10
        InitializeComponent()

        ' The color is read once and shared by all twelve links, which exist only after
        ' InitializeComponent has created them.
        Dim linkColor As Color = Theme.LinkColor
        Me.HomepageLink.LinkColor = linkColor
        Me.ContactLink.LinkColor = linkColor
        Me.ForumLink.LinkColor = linkColor
        Me.DonateLink.LinkColor = linkColor
        Me.SupportLink.LinkColor = linkColor
        Me.ChangelogLink.LinkColor = linkColor
        Me.ReadmeLink.LinkColor = linkColor
        Me.CreditsLink.LinkColor = linkColor
        Me.LicenseLink.LinkColor = linkColor
        Me.HelpLink.LinkColor = linkColor
        Me.UrlLink.LinkColor = linkColor
        Me.RefreshLink.LinkColor = linkColor

        Me.UrlLink.LinkAction = New ShowUrlAction()
        Me.HelpLink.LinkAction = New ShowHelpAction()
        Me.LicenseLink.LinkAction = New ShowLicenseAction()
        Me.CreditsLink.LinkAction = New ShowCreditsAction()
        Me.ReadmeLink.LinkAction = New ShowReadmeAction()
        Me.ChangelogLink.LinkAction = New ShowChangelogAction()
        Me.SupportLink.LinkAction = New ShowSupportAction()
        Me.DonateLink.LinkAction = New ShowDonateAction()
        Me.ForumLink.LinkAction = New ShowForumAction()
        Me.ContactLink.LinkAction = New ShowContactAction()
        Me.HomepageLink.LinkAction = New ShowHomepageAction()

        ' RefreshLink is not in its own array, so the refresher covers only the eleven links given
        ' actions above.
        Me.RefreshLink.LinkAction = New ControlRefresher(New IconLinkLabel() { _
            Me.UrlLink, Me.HelpLink, Me.LicenseLink, Me.CreditsLink, _
            Me.ReadmeLink, Me.ChangelogLink, Me.SupportLink, Me.DonateLink, _
            Me.ForumLink, Me.ContactLink, Me.HomepageLink})

        SetIcon(ResourceLoader.GetIcon([Module].Decode("", key)))
    End Sub

End Class
