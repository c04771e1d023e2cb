' Fills a time editor and seven check boxes from a ScheduleSettings object when constructed, then,
' once the modal dialog closes, reads those controls back into a new ScheduleSettings. The
' constructor and ShowDialogAndRead map the same fields to the same controls in mirror order, so a
' field added to one must be added to the other.
Imports DevExpress.XtraEditors
Namespace App.Dialogs
Partial Public Class TimeSettingsDialog
    Inherits BaseForm

    Public Sub New(ByVal aSettings As ScheduleSettings)
        InitializeComponent()

        timeEdit.Time = aSettings.StartTime

        choiceOne.Checked = aSettings.TestChecked
        choiceTwo.Checked = aSettings.Monday
        choiceThree.Checked = aSettings.Tuesday
        choiceFour.Checked = aSettings.Wednesday
        choiceFive.Checked = aSettings.Thursday
        choiceSix.Checked = aSettings.Friday
        choiceSeven.Checked = aSettings.Weekend
    End Sub

    Public Function ShowDialogAndRead() As ScheduleSettings
        ' The dialog result is not checked, so the returned settings reflect the controls however
        ' the window was closed.
        MyBase.ShowDialog()

        ' A fresh object is returned; the one passed to the constructor is left untouched.
        Dim aSettings As New ScheduleSettings
        aSettings.StartTime = timeEdit.Time

        aSettings.TestChecked = choiceOne.Checked
        aSettings.Monday = choiceTwo.Checked
        aSettings.Tuesday = choiceThree.Checked
        aSettings.Wednesday = choiceFour.Checked
        aSettings.Thursday = choiceFive.Checked
        aSettings.Friday = choiceSix.Checked
        aSettings.Weekend = choiceSeven.Checked

        Return aSettings
    End Function

    Private Sub closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButton.Click
        MyClass.Close()
    End Sub
End Class
End Namespace
