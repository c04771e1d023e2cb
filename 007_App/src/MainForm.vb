''' <summary>
''' Sets the window icon at construction and, on the form's first display, resets the columns of
''' restoreChatTabsForm.
''' </summary>
Public Class MainForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Shown, AddressOf RestoreChatFormShown

        Icon = ResourceLoader.GetIcon("NorlaRiaIco")

    End Sub

    Private Sub RestoreChatFormShown(ByVal sender As Object, ByVal e As EventArgs)
        restoreChatTabsForm.ResetColumns()
    End Sub
End Class
