''' <summary>
''' Lets the user clear or invert the check boxes in OptionPanel, either across all of its items or
''' only the controls that GetPanelControls returns. The constructor gives every link the same Theme
''' color. Each link handler walks its own set of controls and writes CheckBox.Checked directly, so
''' each change goes through the check box's own Checked property.
''' </summary>
Public Class OptionsForm

    ''' <summary>
    ''' Initializes a new instance of the <see cref="OptionsForm"/> class.
    ''' </summary>
    Public Sub New()

        'Call designer init
        Me.InitializeComponent()

        'Setup link colors
        Dim linkColor As Color = Theme.t
        Me.lnkClearPage.LinkColor = linkColor
        Me.lnkInvertPage.LinkColor = linkColor
        Me.lnkClearAll.LinkColor = linkColor
        Me.lnkInvertAll.LinkColor = linkColor
        Me.lnkClose.LinkColor = linkColor

    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.Close()
    End Sub

    Private Sub lnkInvertAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Items covers every option in the panel. Each entry must be a CheckBaseControl usable as
        ' a CheckBox. Otherwise the cast throws InvalidCastException, and the items already
        ' handled stay changed.
        For Each item As Control In Me.OptionPanel.Items
            Dim check As CheckBaseControl = CType(item, CheckBaseControl)
            CType(check, System.Windows.Forms.CheckBox).Checked = Not CType(check, System.Windows.Forms.CheckBox).Checked
        Next
    End Sub

    Private Sub lnkClearAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        For Each item As Control In Me.OptionPanel.Items
            Dim check As CheckBaseControl = CType(item, CheckBaseControl)
            ' Clearing sets False outright instead of flipping, so pressing it twice gives the
            ' same result.
            CType(check, System.Windows.Forms.CheckBox).Checked = False
        Next
    End Sub

    Private Sub lnkInvertPage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Only the controls from GetPanelControls are flipped, so options outside that set keep
        ' their state.
        For Each item As Control In Me.OptionPanel.GetPanelControls()
            Dim check As CheckBaseControl = CType(item, CheckBaseControl)
            CType(check, System.Windows.Forms.CheckBox).Checked = Not CType(check, System.Windows.Forms.CheckBox).Checked
        Next
    End Sub

    Private Sub lnkClearPage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Same cast rule as the Items loops; unchecks only this set.
        For Each item As Control In Me.OptionPanel.GetPanelControls()
            Dim check As CheckBaseControl = CType(item, CheckBaseControl)
            CType(check, System.Windows.Forms.CheckBox).Checked = False
        Next
    End Sub

End Class
