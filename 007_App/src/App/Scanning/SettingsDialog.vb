' Settings dialog handlers. The description link shows the description through ScanContext and
' then closes the dialog. The master check box disables the five option check boxes while it is
' checked.
Namespace App.Scanning
    ''' <summary>
    '''     Okno nastaveni
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SettingsDialog

        ''' <summary>
        '''     Požádání o získání popisu
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub OnDescriptionLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            ScanContext.ShowDescription()
            MyBase.Close()
        End Sub

        Private Sub OnMasterCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' When the master box is checked, the options are locked. Unchecking it enables all
            ' five again.
            Dim isEnabled As Boolean = Not masterCheckBox.Checked
            optionCheckBox4.Enabled = isEnabled
            optionCheckBox5.Enabled = isEnabled
            optionCheckBox2.Enabled = isEnabled
            optionCheckBox3.Enabled = isEnabled
            optionCheckBox1.Enabled = isEnabled
        End Sub

    End Class
End Namespace
