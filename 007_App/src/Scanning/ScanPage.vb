' Builds a scan page whose entries load once the window handle exists. LoadCategory takes the
' objects from s.EntryLoader.Load and wraps each in a ShellExtensionEntry for _Dropper. It turns
' those with a Value into CheckItem rows keyed by the Value's Name plus UI.NameUIComponent, then
' calls InitializeScanPanel. The overridden getters hand these rows, the links, the activity icon
' and the id key to the base class, and StartScan logs before running the base scan.
Namespace Scanning
    Public Class ScanPage

        Private _Settings As Object()
        Private _ControlsList As ShellExtensionEntry()
        Private _CheckBoxes As List(Of Global.b.CheckItem(Of ShellExtensionScan))

        Sub New()
            InitializeComponent()
            _AdditionalItemsLabel.LinkColor = d.Palette.LinkColor
            AddHandler _AdditionalItemsLabel.LinkClicked, AddressOf LinkLabel_LinkClicked
            ' Loading waits for HandleCreated, so GetCheckBoxes returns Nothing before the first
            ' handle exists. A recreated handle loads and builds the lists again.
            AddHandler Me.HandleCreated, AddressOf LoadCategory
            Me.Description = Localization.Localizer.Translate(Controller.Strings.ShellExtensionCategoryDescription)
        End Sub
        Private Shadows Sub LinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            ' The form is shown modally and disposed when the dialog closes.
            Using sFrm = New AdditionalItemsForm
                sFrm.ShowDialog()
            End Using
        End Sub


        Private Sub LoadCategory(ByVal sender As Object, ByVal e As EventArgs)
            _Settings = s.EntryLoader.Load()
            SetupElements()
            _CheckBoxes = New List(Of Global.b.CheckItem(Of ShellExtensionScan))
            For Each control_Item In _ControlsList
                If (control_Item.Value IsNot Nothing) Then
                    _CheckBoxes.Add(New Global.b.CheckItem(Of ShellExtensionScan)(control_Item.Txt, control_Item.Stt, control_Item.Inf, New ItemKeyLookup(CStr(control_Item.Value.Name & UI.NameUIComponent)), _HDDActivityIcon, control_Item.Val))
                End If
            Next
            InitializeScanPanel()
        End Sub

        Private Sub SetupElements()
            ' VB array bounds are upper bounds, so Length - 1 gives one entry per setting; an
            ' empty result gives -1 and an empty array.
            _ControlsList = New ShellExtensionEntry(_Settings.Length - 1) {}
            For index As Integer = 0 To _Settings.Length - 1
                _ControlsList(index) = New ShellExtensionEntry(_Settings(index))
            Next
            _Dropper.SetItems(_ControlsList)
        End Sub

        Protected Overrides Function GetCheckBoxes() As System.Collections.Generic.List(Of Global.b.CheckItem(Of ShellExtensionScan))
            Return _CheckBoxes
        End Function
        Protected Overrides Function GetOperationName() As String
            Return Controller.Strings.ShellExtensionCategoryName
        End Function

        Protected Overrides Function GetRadar() As Configuration.ActivityRadar
            Return _HDDActivityIcon
        End Function
        Protected Overrides Function GetClearAllLink() As LinkLabel
            Return _ClearAllItem
        End Function
        Protected Overrides Function GetStartScan() As LinkLabel
            Return _ReadSettingsItem
        End Function
        Protected Overrides Function GetIdRegKeys() As String()
            Return New String() {UI.IdItem.ShellExtension}
        End Function
        Protected Overrides Sub StartScan()
            Tracking.ScanLogger.Log(Controller.Strings.ReadSettingsIsStartedHint)
            MyBase.StartScan()
        End Sub

    End Class
End Namespace
