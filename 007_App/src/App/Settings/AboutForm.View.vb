Namespace App.Settings
    ''' <summary>The missing designer half of the about box: the close link its code handles.</summary>
    Partial Public Class AboutForm
        Private components As System.ComponentModel.IContainer
        Friend WithEvents CloseLink As LinkLabel

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            CloseLink = New LinkLabel() With {.Location = New Point(12, 40)}
            AddHandler CloseLink.LinkClicked, AddressOf CloseLink_LinkClicked
            Controls.Add(CloseLink)
        End Sub
    End Class
End Namespace
