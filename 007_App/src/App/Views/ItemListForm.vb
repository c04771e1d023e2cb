' Builds a scrolling list from tab-separated text lines followed by a caption and one row per
' disk, handing every control to the panel in a single SetItems call. Disk rows carry formatted
' detail text in their Tag, which the shared enter and leave handlers copy into the hover label
' and clear.
Namespace App.Views
Partial Public Class ItemListForm
    Inherits BaseForm

    Public Sub New(ByVal aLines As List(Of String), ByVal aDisks As List(Of DiskEntry))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Dim arrItems As List(Of Control) = New List(Of Control)
        Dim arrParts As String()
        Dim aRow As ItemRow
        Dim aCaptionLabel As Label
        Dim aDiskRow As ItemRow
        Dim sDetails As String
        For Each sLine As String In aLines
            ' Index 1 is read below, so a line without a tab throws; fields after the second are
            ' ignored.
            arrParts = sLine.Split(New Char() {ControlChars.Tab})
            aRow = New ItemRow
            ' Rows are sized to the panel width less 4 pixels.
            aRow.Width = itemPanel.Width - 4
            aRow.SetCaption(arrParts(0))
            aRow.SetDetail(arrParts(1))
            arrItems.Add(aRow)
        Next

        aCaptionLabel = New Label
        aCaptionLabel.AutoSize = True
        aCaptionLabel.ForeColor = AppColors.listCaptionForeColor
        aCaptionLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        aCaptionLabel.Text = ResourceText.DisksCaption()
        aCaptionLabel.Height = 20
        arrItems.Add(aCaptionLabel)
        For Each aDisk As DiskEntry In aDisks
            ' The first disk with an empty Id ends the loop, so any entries after it are never
            ' shown.
            If aDisk.Id.Length = 0 Then
                Exit For
            End If
            aDiskRow = New ItemRow
            aDiskRow.Width = itemPanel.Width - 4
            aDiskRow.SetCaption(aDisk.Caption)
            aDiskRow.SetDetail(aDisk.Value)
            ' Stored in Tag so Row_MouseEnter can show it without keeping a separate lookup.
            sDetails = String.Format(ResourceText.DiskDetailsFormat(), New Object() {aDisk.Details, aDisk.Value, aDisk.Category, aDisk.Status})
            aDiskRow.Tag = sDetails
            AddHandler aDiskRow.MouseEnter, AddressOf Row_MouseEnter
            AddHandler aDiskRow.MouseLeave, AddressOf Row_MouseLeave
            arrItems.Add(aDiskRow)
        Next
        itemPanel.SetItems(arrItems.ToArray)

    End Sub

    Private Sub Row_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        hoverLabel.Text = Nothing
    End Sub

    Private Sub Row_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        hoverLabel.Text = DirectCast(DirectCast(sender, Control).Tag, String)
    End Sub
End Class
End Namespace
