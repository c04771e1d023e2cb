' Binds each option control of the settings dialog to a BooleanOption in the constructor. Checking
' the Nvidia option disables the five other option controls, and unchecking it enables them again.
Namespace Dialogs
Public Partial Class SettingsDialog
    Inherits BaseForm

#Region "Konstruktor"
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        icsEnergySaverDisableEvents.SetItem(New Forms.BooleanOption(ResourceText.jd()))
        icsDepr.SetItem(New Forms.BooleanOption(ResourceText.je()))
        icsDeprAsYellow.SetItem(New Forms.BooleanOption(ResourceText.jf()))
        ' The two-argument constructor sets the default that is used while nothing is stored. The
        ' one-argument calls keep the True default from the BooleanOption field initializer.
        icsIntel.SetItem(New Forms.BooleanOption(ResourceText.jd(), False))
        icsMicrosoft.SetItem(New Forms.BooleanOption(ResourceText.jg()))
        icsNvidia.SetItem(New Forms.BooleanOption(ResourceText.jh(), True))
    End Sub
#End Region
#Region "Eventhandler"
    Private Sub sbtCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Z.Ya()

        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Each control takes the inverse of the Nvidia check state, so the order of these assignments
    ''' has no effect.
    ''' </summary>
    Private Sub icsNvidia_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim enabled As Boolean = Not icsNvidia.Checked
        icsMicrosoft.Enabled = enabled
        icsIntel.Enabled = enabled
        icsDeprAsYellow.Enabled = enabled
        icsDepr.Enabled = enabled
        icsEnergySaverDisableEvents.Enabled = enabled
    End Sub
#End Region

End Class
End Namespace
