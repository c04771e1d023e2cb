' Small info form whose link opens a fixed target through the shell and then closes the form.
Namespace Dialogs2
Partial Public Class InfoForm
    Inherits __n6b86b273ff34fce19d6b804e.BaseForm


    Public Sub New()
        MyBase.New()
        InitializeComponent()
        visitLink.LinkColor = __n6b86b273ff34fce19d6b804e.AppColors.__n40afa235884f6b86f78a45c1
    End Sub

    Private Sub VisitLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            ' A failure to start the process is reported rather than thrown, and the Finally block
            ' closes the form either way.
            Try : System.Diagnostics.Process.Start(__n6b86b273ff34fce19d6b804e.AppColors.__n6e0a3739682be074f93c7a26) : Catch ex As Exception
                __n6b86b273ff34fce19d6b804e.ErrorReporter.WH(ex)
            End Try
        Finally
            Me.Close()
        End Try
    End Sub

End Class
End Namespace
