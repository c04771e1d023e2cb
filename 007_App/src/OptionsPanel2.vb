' Shows a settings tree that is disabled while the cache checkbox is checked, and reloads the tree
' from its setting at construction and on every checkbox change.
Partial Public Class OptionsPanel2
    Inherits ExpandablePanel

    ''' <summary>
    ''' Creates and initializes new instance of <see cref="OptionsPanel2"></see> class.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.nodeSettingsTree.BackColor = Theme.Form
        Me.chkEnableCache.BackColor = Theme.Form
        AddHandler Me.chkEnableCache.CheckedChanged, AddressOf Me.chkEnableCache_CheckedChanged
        ' Both bindings are assigned before UpdateNodeUI runs, since it loads the tree from its
        ' setting.
        Me.nodeSettingsTree.Setting = New ThresholdBinding()
        Me.chkEnableCache.Setting = New ScaleBinding()

        Me.SetIcon(ResourceLoader.LoadIcon(""))

        ' Setup current state.
        Me.UpdateNodeUI()
    End Sub

    Private Sub chkEnableCache_CheckedChanged(ByVal source As Object, ByVal e As System.EventArgs)
        Me.UpdateNodeUI()
    End Sub

    Private Sub UpdateNodeUI()
        ' Render our changes.
        Me.nodeSettingsTree.Enabled = Not Me.chkEnableCache.Checked
        ' This runs even when the tree is disabled.
        Me.nodeSettingsTree.LoadFromSetting()
    End Sub

End Class
