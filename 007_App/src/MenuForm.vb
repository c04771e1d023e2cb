' Builds a menu window with three image panels, each showing an embedded bitmap, sharing the same
' Theme colours and opening its own modal form when clicked.
Imports System.IO
Imports System.Security.Permissions

Public Class MenuForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Each panel gets the same four steps (image, fore colour, back colour, click action); a
        ' new panel must copy all four to match.
        pnlStart.SetOverlayImage(ResourceLoader.b("Images.start.bmp").ToBitmap())
        pnlStart.ForeColor = Theme.y
        pnlStart.BackColor = Theme.ad
        pnlStart.SetClickAction(New MethodInvoker(AddressOf button3_Click))
        pnlShortcut.SetOverlayImage(ResourceLoader.b("Images.shortcuts.bmp").ToBitmap())
        pnlShortcut.ForeColor = Theme.y
        pnlShortcut.BackColor = Theme.ad
        pnlShortcut.SetClickAction(New MethodInvoker(AddressOf button4_Click))
        pnlTemp.SetOverlayImage(ResourceLoader.b("Images.file.bmp").ToBitmap())
        pnlTemp.ForeColor = Theme.y
        pnlTemp.BackColor = Theme.ad
        pnlTemp.SetClickAction(New MethodInvoker(AddressOf button5_Click))
        Me.SetIcon(ResourceLoader.b("Images.cleanupsingle.ico"))
    End Sub

    ''' <summary>
    ''' The three handlers are Shared and keep no reference to the form they open; ShowDialog blocks
    ''' the menu until it closes.
    ''' </summary>
    Private Shared Sub button5_Click()
        Dim form As New LauncherForm()
        form.ShowDialog()
    End Sub
    Private Shared Sub button4_Click()
        Dim form As New MainForm()
        form.ShowDialog()
    End Sub
    Private Shared Sub button3_Click()
        Dim form As New ServiceManagerForm()
        form.ShowDialog()
    End Sub

End Class
