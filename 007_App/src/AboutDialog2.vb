' Builds an about panel whose link label shows Theme.ProductTitle in Theme.LinkColor and gets an
' icon from ResourceLoader. Clicking the link formats a string from product title, version, build,
' edition and the OS version, then passes it to Process.Start. Any failure in that step goes to
' ErrorLogger and does not escape the handler.
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public Class AboutDialog2
    Inherits ExpandablePanel

#Region "Konstruktor"

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        ' Setting information
        Me.m_homepageLinkLabel.Text = Theme.ProductTitle
        ' Setting information
        Me.m_homepageLinkLabel.LinkColor = Theme.LinkColor

        AddHandler Me.m_homepageLinkLabel.LinkClicked, AddressOf Me.HomepageLink_LinkClicked

        Me.SetIcon(ResourceLoader.LoadIcon(Decode("", 2)))
    End Sub

#End Region
    '** ****************************************************************************************************************************
    '** ****************************************************************************************************************************
    '** ****************************************************************************************************************************
    '                                                   METODY OBSŁUGI ZDARZEŃ 

    Private Sub HomepageLink_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Dim aa As Integer = 16
        Try
            Dim b As String = Decode("", aa)
            ' The format string receives seven arguments, indices 0 to 6, in this order: title, a
            ' decoded piece, version, build, another decoded piece, edition, OS version.
            ' Reordering the array shifts every placeholder in the format.
            Process.Start(String.Format(b, New Object() {Theme.ProductTitle, Decode("", aa), Theme.Version, Theme.Build, Decode("", aa), Theme.Edition, Environment.OSVersion}))
        Catch exception1 As Exception
            ErrorLogger.Log(exception1)
        End Try
    End Sub
End Class
