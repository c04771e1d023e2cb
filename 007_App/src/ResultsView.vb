' Shows the entries found by a StartupScanner as pageable FileItemControl rows and lets each row's
' checkbox rename the item's file. LoadItems reloads the scanner, builds one control per
' ListViewItem, hands the array to the pager and keeps the page index within range. It runs once
' at construction, from the refresh link, and as a callback registered with EventHub.b.
Partial Public Class ResultsView

    Public Sub New()

        Me.InitializeComponent()

        Me.SetIcon(ResourceLoader.b(""))

        Me._scanner = New StartupScanner

        Me._refreshLink.LinkColor = Theme.t

        ' Registering the callback does not fill the view, so LoadItems is also called directly on
        ' the next line.
        EventHub.b(New EventCallback(AddressOf Me.LoadItems))

        Me.LoadItems()

    End Sub

    Private Sub RefreshLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.LoadItems()
    End Sub

    Private Sub LoadItems()

        Dim items As New List(Of FileItemControl)
        items.Sort(New NameComparer)

        Me._scanner.Reload()

        Dim index As Integer = 0

        For Each lvi As ListViewItem In Me._scanner.ListItems

            Dim lb As New FileItemControl

            lb.Loader = Me._scanner
            lb.Item = lvi

            ' Icons is matched to ListItems by position, so index must advance once per item to
            ' keep each icon beside its row.
            lb.SetItemDetails(lvi.SubItems(0).Text, lvi.Checked, lvi.SubItems(1).Text, lvi.SubItems(4).Text, lvi.SubItems(2).Text, lvi.SubItems(3).Text, Me._scanner.Icons(index), lvi.SubItems(5).Text)

            ' The checkbox Tag carries the ListViewItem so SelectBox_CheckedChanged can find which
            ' item to rename.
            CType(lb.SelectBox, Control).Tag = lvi

            AddHandler CType(lb.SelectBox, CheckBox).CheckedChanged, AddressOf Me.SelectBox_CheckedChanged

            AddHandler lb.RefreshRequested, AddressOf Me.Item_RefreshRequested

            items.Add(lb)

            index += 1

        Next

        Me._pager.SetItems(items.ToArray)

        Dim pageCount As Integer = Me._pager.GetPageCount

        ' The current page stays if still valid; otherwise, with 3 pages and index 3, it moves
        ' back to 2, and with 0 or 1 pages it resets to 0.
        If Me._pager.PageIndex < pageCount Then Return

        If pageCount <= 1 Then
            Me._pager.PageIndex = 0
        Else
            Me._pager.PageIndex = Me._pager.PageIndex - 1
        End If

    End Sub

    Private Sub Item_RefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs)
        EventHub.a()
    End Sub

    Private Sub SelectBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim ch As CheckBox = CType(sender, CheckBox)
            Dim lvi As ListViewItem = CType(ch.Tag, ListViewItem)

            ' After the rename the row's path is re-read from SubItems(5) of the same item; the
            ' Finally block restores the cursor even when the rename throws.
            Me._scanner.RenameItemFile(lvi, Not ch.Checked)

            Dim lb As FileItemControl = CType(ch.Parent, FileItemControl)
            lb.SetFilePath(lvi.SubItems(5).Text)
        Catch ex As Exception
            ErrorLogger.b(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
