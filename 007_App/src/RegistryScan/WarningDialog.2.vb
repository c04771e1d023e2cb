Namespace RegistryScan
Partial Public Class WarningDialog
    Inherits DialogFormBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether or not disposing is True, so the DialogFormBase cleanup is
        ' never skipped.
        MyBase.Dispose(disposing)
    End Sub

    Private Sub CloseLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The link closes the dialog directly; this handler sets no DialogResult itself.
        Me.Close()
    End Sub

End Class
End Namespace
