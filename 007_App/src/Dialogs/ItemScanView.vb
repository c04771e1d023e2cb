' Panel that builds its checkable scan entries when the control's handle is first created, then
' supplies them and its controls to the base ScanPanel through overrides. On that first creation
' it fetches source objects and wraps each in a z. It fills the tree with them and makes one
' CheckItem, with its own FileScanner, for each wrapped item whose y0x is set. Only after that
' does it call WireUpControls. StartScan begins a job-queue entry before the base scan runs.
Namespace Dialogs
Partial Public Class ItemScanView
    Inherits Global.ListViews.ScanPanel(Of Global.TrashElementUIComponent)

    Private sourceItems As Object()
    Private scanItems As z()
    Private checkBoxes As List(Of Global.ListViews.CheckItem(Of Global.TrashElementUIComponent))

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler settingsButton.Click, AddressOf SettingsButton_Click
        ' Items load when the handle is created, so checkBoxes is Nothing until then and
        ' GetCheckBoxes returns Nothing before that. They load once: the handle can be created
        ' again (Mono does so as the page is shown).
        AddHandler Me.HandleCreated, AddressOf ItemScanView_HandleCreated
        h(Global.N.IconSource.sX(Global.Z.ResourceText.ei()))
        scheduleCheckBox.SetKeyPrefix(Global.Z.ResourceText.ej())
        scheduleCheckBox.AssignItem(Me)
    End Sub
    ''' <summary>
    ''' The dialog is disposed as soon as the modal call returns.
    ''' </summary>
    Private Shared Sub SettingsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Using dialog As New SettingsDialog
            dialog.ShowDialog()
        End Using
    End Sub
    Private Sub ItemScanView_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Removing the handler first is what makes the load run once, even when the handle is
        ' created again.
        RemoveHandler Me.HandleCreated, AddressOf ItemScanView_HandleCreated
        sourceItems = __n19581e27de7ced00ff1ce50b.__n6b86b273ff34fce19d6b804e.__n535fa30d7e25dd8a49f15367()
        LoadItems()
        checkBoxes = New List(Of Global.ListViews.CheckItem(Of Global.TrashElementUIComponent))
        ' Items whose y0x is Nothing get no check box, so checkBoxes can be shorter than
        ' scanItems. Each FileScanner gets the text from y0x with a fixed resource suffix
        ' appended, and all of them share the same radar.
        For Each item As z In scanItems
            If Not item.y0x Is Nothing Then
                checkBoxes.Add(New Global.ListViews.CheckItem(Of Global.TrashElementUIComponent)(item.y0z, item.y0Y, item.y0y, New FileScanner(item.y0x.__na1a1a4171fba2d832f2c1ac9() & Global.Z.ResourceText.eh()), radar, item.y0X))
            End If
        Next
        ' This runs after checkBoxes is filled, so the wiring sees the complete list.
        WireUpControls()
    End Sub
    Private Sub LoadItems()
        ' An empty sourceItems gives ReDim scanItems(-1), a zero-length array, so the tree
        ' receives no items. Otherwise scanItems keeps the order of sourceItems.
        ReDim scanItems(sourceItems.Length - 1)
        For index As Integer = 0 To sourceItems.Length - 1
            scanItems(index) = New z(sourceItems(index))
        Next index
        itemsTree.z0(scanItems)
    End Sub
    Protected Overrides Function GetCheckBoxes() As List(Of Global.ListViews.CheckItem(Of Global.TrashElementUIComponent))
        Return checkBoxes
    End Function
    Protected Overrides Function GetOperationName() As String
        Return Global.Z.ResourceText.eg()
    End Function
    Protected Overrides Function GetRadar() As Global.Forms.ProgressRadar
        Return radar
    End Function
    Protected Overrides Function GetClearAllLink() As System.Windows.Forms.Control
        Return clearAllButton
    End Function
    Protected Overrides Function GetStartScan() As System.Windows.Forms.Control
        Return startScanButton
    End Function

    Protected Overrides Function GetIdRegKeys() As String()
        Return New String() {Global.Z.ResourceText.ef()}
    End Function

    Protected Overrides Sub StartScan()
        ' The job-queue entry is begun before the base class starts its scan.
        Global.T.JobQueue.Begin(Global.Z.ResourceText.ee())
        MyBase.StartScan()
    End Sub

End Class
End Namespace
