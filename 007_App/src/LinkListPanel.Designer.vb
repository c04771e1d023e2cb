<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinkListPanel
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    Private Sub InitializeComponent()
        Dim key As Integer = 8
        Me.UrlLink = New IconLinkLabel()
        Me.HelpLink = New IconLinkLabel()
        Me.LicenseLink = New IconLinkLabel()
        Me.CreditsLink = New IconLinkLabel()
        Me.ReadmeLink = New IconLinkLabel()
        Me.ChangelogLink = New IconLinkLabel()
        Me.SupportLink = New IconLinkLabel()
        Me.DonateLink = New IconLinkLabel()
        Me.ForumLink = New IconLinkLabel()
        Me.ContactLink = New IconLinkLabel()
        Me.HomepageLink = New IconLinkLabel()
        Me.RefreshLink = New IconLinkLabel()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = [Module].Decode("", key)
        '
        'UrlLink
        '
        Me.UrlLink.AutoSize = True
        Me.UrlLink.BackColor = System.Drawing.Color.Transparent
        Me.UrlLink.Icon = Nothing
        Me.UrlLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.UrlLink.Location = New System.Drawing.Point(15, 58)
        Me.UrlLink.Name = [Module].Decode("", key)
        Me.UrlLink.Size = New System.Drawing.Size(150, 13)
        Me.UrlLink.TabIndex = 1
        DirectCast(Me.UrlLink, Label).TabStop = True
        Me.UrlLink.Text = [Module].Decode("", key)
        Me.UrlLink.LinkAction = Nothing
        '
        'HelpLink
        '
        Me.HelpLink.AutoSize = True
        Me.HelpLink.BackColor = System.Drawing.Color.Transparent
        Me.HelpLink.Icon = Nothing
        Me.HelpLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.HelpLink.Location = New System.Drawing.Point(15, 78)
        Me.HelpLink.Name = [Module].Decode("", key)
        Me.HelpLink.Size = New System.Drawing.Size(150, 13)
        Me.HelpLink.TabIndex = 2
        DirectCast(Me.HelpLink, Label).TabStop = True
        Me.HelpLink.Text = [Module].Decode("", key)
        Me.HelpLink.LinkAction = Nothing
        '
        'LicenseLink
        '
        Me.LicenseLink.AutoSize = True
        Me.LicenseLink.BackColor = System.Drawing.Color.Transparent
        Me.LicenseLink.Icon = Nothing
        Me.LicenseLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.LicenseLink.Location = New System.Drawing.Point(15, 98)
        Me.LicenseLink.Name = [Module].Decode("", key)
        Me.LicenseLink.Size = New System.Drawing.Size(150, 13)
        Me.LicenseLink.TabIndex = 3
        DirectCast(Me.LicenseLink, Label).TabStop = True
        Me.LicenseLink.Text = [Module].Decode("", key)
        Me.LicenseLink.LinkAction = Nothing
        '
        'CreditsLink
        '
        Me.CreditsLink.AutoSize = True
        Me.CreditsLink.BackColor = System.Drawing.Color.Transparent
        Me.CreditsLink.Icon = Nothing
        Me.CreditsLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.CreditsLink.Location = New System.Drawing.Point(15, 118)
        Me.CreditsLink.Name = [Module].Decode("", key)
        Me.CreditsLink.Size = New System.Drawing.Size(150, 13)
        Me.CreditsLink.TabIndex = 4
        DirectCast(Me.CreditsLink, Label).TabStop = True
        Me.CreditsLink.Text = [Module].Decode("", key)
        Me.CreditsLink.LinkAction = Nothing
        '
        'ReadmeLink
        '
        Me.ReadmeLink.AutoSize = True
        Me.ReadmeLink.BackColor = System.Drawing.Color.Transparent
        Me.ReadmeLink.Icon = Nothing
        Me.ReadmeLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.ReadmeLink.Location = New System.Drawing.Point(15, 138)
        Me.ReadmeLink.Name = [Module].Decode("", key)
        Me.ReadmeLink.Size = New System.Drawing.Size(150, 13)
        Me.ReadmeLink.TabIndex = 5
        DirectCast(Me.ReadmeLink, Label).TabStop = True
        Me.ReadmeLink.Text = [Module].Decode("", key)
        Me.ReadmeLink.LinkAction = Nothing
        '
        'ChangelogLink
        '
        Me.ChangelogLink.AutoSize = True
        Me.ChangelogLink.BackColor = System.Drawing.Color.Transparent
        Me.ChangelogLink.Icon = Nothing
        Me.ChangelogLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.ChangelogLink.Location = New System.Drawing.Point(15, 157)
        Me.ChangelogLink.Name = [Module].Decode("", key)
        Me.ChangelogLink.Size = New System.Drawing.Size(150, 13)
        Me.ChangelogLink.TabIndex = 6
        DirectCast(Me.ChangelogLink, Label).TabStop = True
        Me.ChangelogLink.Text = [Module].Decode("", key)
        Me.ChangelogLink.LinkAction = Nothing
        '
        'SupportLink
        '
        Me.SupportLink.AutoSize = True
        Me.SupportLink.BackColor = System.Drawing.Color.Transparent
        Me.SupportLink.Icon = Nothing
        Me.SupportLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.SupportLink.Location = New System.Drawing.Point(15, 256)
        Me.SupportLink.Name = [Module].Decode("", key)
        Me.SupportLink.Size = New System.Drawing.Size(150, 13)
        Me.SupportLink.TabIndex = 11
        DirectCast(Me.SupportLink, Label).TabStop = True
        Me.SupportLink.Text = [Module].Decode("", key)
        Me.SupportLink.LinkAction = Nothing
        '
        'DonateLink
        '
        Me.DonateLink.AutoSize = True
        Me.DonateLink.BackColor = System.Drawing.Color.Transparent
        Me.DonateLink.Icon = Nothing
        Me.DonateLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.DonateLink.Location = New System.Drawing.Point(15, 216)
        Me.DonateLink.Name = [Module].Decode("", key)
        Me.DonateLink.Size = New System.Drawing.Size(150, 13)
        Me.DonateLink.TabIndex = 9
        DirectCast(Me.DonateLink, Label).TabStop = True
        Me.DonateLink.Text = [Module].Decode("", key)
        Me.DonateLink.LinkAction = Nothing
        '
        'ForumLink
        '
        Me.ForumLink.AutoSize = True
        Me.ForumLink.BackColor = System.Drawing.Color.Transparent
        Me.ForumLink.Icon = Nothing
        Me.ForumLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.ForumLink.Location = New System.Drawing.Point(15, 236)
        Me.ForumLink.Name = [Module].Decode("", key)
        Me.ForumLink.Size = New System.Drawing.Size(150, 13)
        Me.ForumLink.TabIndex = 10
        DirectCast(Me.ForumLink, Label).TabStop = True
        Me.ForumLink.Text = [Module].Decode("", key)
        Me.ForumLink.LinkAction = Nothing
        '
        'ContactLink
        '
        Me.ContactLink.AutoSize = True
        Me.ContactLink.BackColor = System.Drawing.Color.Transparent
        Me.ContactLink.Icon = Nothing
        Me.ContactLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.ContactLink.Location = New System.Drawing.Point(15, 176)
        Me.ContactLink.Name = [Module].Decode("", key)
        Me.ContactLink.Size = New System.Drawing.Size(156, 13)
        Me.ContactLink.TabIndex = 7
        DirectCast(Me.ContactLink, Label).TabStop = True
        Me.ContactLink.Text = [Module].Decode("", key)
        Me.ContactLink.LinkAction = Nothing
        '
        'HomepageLink
        '
        Me.HomepageLink.AutoSize = True
        Me.HomepageLink.BackColor = System.Drawing.Color.Transparent
        Me.HomepageLink.Icon = Nothing
        Me.HomepageLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.HomepageLink.Location = New System.Drawing.Point(15, 196)
        Me.HomepageLink.Name = [Module].Decode("", key)
        Me.HomepageLink.Size = New System.Drawing.Size(156, 13)
        Me.HomepageLink.TabIndex = 8
        DirectCast(Me.HomepageLink, Label).TabStop = True
        Me.HomepageLink.Text = [Module].Decode("", key)
        Me.HomepageLink.LinkAction = Nothing
        '
        'RefreshLink
        '
        Me.RefreshLink.AutoSize = True
        Me.RefreshLink.BackColor = System.Drawing.Color.Transparent
        Me.RefreshLink.Icon = Nothing
        Me.RefreshLink.LinkColor = System.Drawing.Color.FromArgb(238, 229, 89)
        Me.RefreshLink.Location = New System.Drawing.Point(15, 30)
        Me.RefreshLink.Name = [Module].Decode("", key)
        Me.RefreshLink.Size = New System.Drawing.Size(156, 13)
        Me.RefreshLink.TabIndex = 12
        DirectCast(Me.RefreshLink, Label).TabStop = True
        Me.RefreshLink.Text = [Module].Decode("", key)
        Me.RefreshLink.LinkAction = Nothing
        '
        'LinkListPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        SetTitle([Module].Decode("", key))
        Me.Controls.Add(Me.RefreshLink)
        Me.Controls.Add(Me.SupportLink)
        Me.Controls.Add(Me.DonateLink)
        Me.Controls.Add(Me.ForumLink)
        Me.Controls.Add(Me.ContactLink)
        Me.Controls.Add(Me.HomepageLink)
        Me.Controls.Add(Me.ReadmeLink)
        Me.Controls.Add(Me.ChangelogLink)
        Me.Controls.Add(Me.LicenseLink)
        Me.Controls.Add(Me.CreditsLink)
        Me.Controls.Add(Me.UrlLink)
        Me.Controls.Add(Me.HelpLink)
        Me.Name = [Module].Decode("", key)
        Me.Size = New System.Drawing.Size(526, 286)
        Me.Controls.SetChildIndex(Me.HelpLink, 0)
        Me.Controls.SetChildIndex(Me.UrlLink, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.CreditsLink, 0)
        Me.Controls.SetChildIndex(Me.LicenseLink, 0)
        Me.Controls.SetChildIndex(Me.ChangelogLink, 0)
        Me.Controls.SetChildIndex(Me.ReadmeLink, 0)
        Me.Controls.SetChildIndex(Me.HomepageLink, 0)
        Me.Controls.SetChildIndex(Me.ContactLink, 0)
        Me.Controls.SetChildIndex(Me.ForumLink, 0)
        Me.Controls.SetChildIndex(Me.DonateLink, 0)
        Me.Controls.SetChildIndex(Me.SupportLink, 0)
        Me.Controls.SetChildIndex(Me.RefreshLink, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private UrlLink As IconLinkLabel
    Private HelpLink As IconLinkLabel
    Private LicenseLink As IconLinkLabel
    Private CreditsLink As IconLinkLabel
    Private ReadmeLink As IconLinkLabel
    Private ChangelogLink As IconLinkLabel
    Private SupportLink As IconLinkLabel
    Private DonateLink As IconLinkLabel
    Private ForumLink As IconLinkLabel
    Private ContactLink As IconLinkLabel
    Private HomepageLink As IconLinkLabel
    Private RefreshLink As IconLinkLabel

End Class
