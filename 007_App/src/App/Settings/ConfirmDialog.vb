' Closes the confirmation form from either of two link clicks. Each handler sets DialogResult to
' OK or Cancel before closing, so a caller that showed the form modally can read which link was
' used.
Namespace App.Settings


Partial Public Class ConfirmDialog
    Inherits FormBase


    Private Sub OnOkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MyBase.DialogResult = System.Windows.Forms.DialogResult.OK
        MyBase.Close()
    End Sub

    Private Sub OnCancelClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MyBase.DialogResult = System.Windows.Forms.DialogResult.Cancel
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Releases the designer-created components only on an explicit dispose, then lets the base
    ''' form finish its own cleanup.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

End Namespace
