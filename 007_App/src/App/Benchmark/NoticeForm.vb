Namespace App.Benchmark
Partial Public Class NoticeForm
    Inherits __n6b86b273ff34fce19d6b804e.BaseForm

    ''' <summary>
    ''' The designer passes Nothing to LoadGroup; the real option group is loaded here instead.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        optionsGroup.LoadGroup(New ScanOptionGroup())
        closeLink.LinkColor = __n6b86b273ff34fce19d6b804e.AppColors.__n2acf2ce8c33dc911f1eacdfb
    End Sub

    Private Sub CloseLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Close()
    End Sub
End Class
End Namespace
