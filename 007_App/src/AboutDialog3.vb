' Fills the about dialog's link label from Theme values and, on a click, starts a process with a
' string formatted from Theme fields and the OS version, logging any exception.
Partial Public Class AboutDialog3

    Public Sub New()

        Me.InitializeComponent()

        Me.WebSiteLinkLabel.Text = Theme.c
        Me.WebSiteLinkLabel.LinkColor = Theme.t

        AddHandler Me.WebSiteLinkLabel.LinkClicked, AddressOf Me.WebSiteLinkLabel_LinkClicked

        Me.SetIcon(ResourceLoader.b(""))

    End Sub

    Private Sub WebSiteLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Try
            ' Environment.OSVersion is passed as the last format argument, after the Theme fields.
            Process.Start(String.Format("", Theme.d, "", Theme.i, Theme.j, Theme.k, Environment.OSVersion))
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try

    End Sub

End Class
