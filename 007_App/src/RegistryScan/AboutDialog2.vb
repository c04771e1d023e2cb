' Dialog code behind a designer-built form: the log link opens the log and closes the dialog, and
' the disable check box turns five option controls on or off together.
Namespace RegistryScan
Partial Public Class AboutDialog2
    Inherits DialogFormBase

    Private Sub LogLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Utilities.OpenLog()
        
        Me.Close()
    End Sub
    
    Private Sub DisableCheckBox_CheckedChanged(sender As Object, e As EventArgs)
        ' Checking the box disables all five options, and unchecking it enables them again.
        Dim optionsEnabled As Boolean = Not disableCheckBox.Checked
        fifthOption.Enabled = optionsEnabled
        fourthOption.Enabled = optionsEnabled
        thirdOption.Enabled = optionsEnabled
        secondOption.Enabled = optionsEnabled
        firstOption.Enabled = optionsEnabled
    End Sub
    
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
