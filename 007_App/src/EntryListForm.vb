''' <summary>
''' Builds a scrollable list of hover panels: one per summary line, split at colons into title and
''' value, then a footer label, then one per SMART entry. Each entry panel keeps a formatted
''' max/current/worst/threshold string in Tag and an attribute description in Text. Hovering shows
''' the Tag string in the description label, leaving clears it, and clicking shows the Text in a
''' message box. The shared constructor fills two parallel arrays that map attribute IDs to
''' descriptions by position.
''' </summary>
Public Class EntryListForm

    Private Shared ReadOnly AttributeDescriptions As String()
    Private Shared ReadOnly AttributeIds As Integer()

    Public Sub New(ByVal summaryLines As IEnumerable(Of String), ByVal entries As IEnumerable(Of HDDLib.DetailedSmartInfo))
        MyBase.New()

        Dim stringKey As Integer = 10
        Me.InitializeComponent()
        Dim items As New List(Of Control)
        For Each line As String In summaryLines

            ' Only the first two pieces are used, so "a:b:c" gives title "a" and value "b", and a
            ' line with no colon gets a Nothing value.
            Dim parts() As String = line.Split(New Char() {":"c})
            Dim panel As New HoverLinkPanel
            panel.Width = Me.lstEntries.Width - 4
            panel.Title = parts(0)

            Dim item As HoverLinkPanel = panel
            If parts.Length > 1 Then
                item.Value = parts(1)
            Else
                item.Value = Nothing
            End If
            items.Add(item)
        Next

        Dim footer As New Label
        footer.AutoSize = True
        footer.ForeColor = Theme.SecondaryTextColor
        footer.TextAlign = ContentAlignment.BottomLeft
        footer.Text = [Module].Decode("", stringKey)
        footer.Height = 20

        items.Add(footer)

        For Each entry As HDDLib.DetailedSmartInfo In entries
            Dim entryPanel As New HoverLinkPanel
            entryPanel.Width = Me.lstEntries.Width - 4
            entryPanel.Title = entry.Name
            entryPanel.Value = entry.Value.ToString
            ' The four numbers fill the format slots in the order max, current, worst, threshold;
            ' Entry_MouseEnter later shows this Tag text.
            entryPanel.Tag = String.Format([Module].Decode("", stringKey), entry.MaxValue, entry.Value, entry.WorstValue, entry.Threshold)

            AddHandler entryPanel.MouseEnter, AddressOf Entry_MouseEnter
            AddHandler entryPanel.MouseLeave, AddressOf Entry_MouseLeave
            ' Gets Nothing when the ID is not in AttributeIds; Entry_Click shows whatever this
            ' Text holds.
            entryPanel.Text = GetAttributeDescription(Convert.ToInt32(entry.ID))
            AddHandler entryPanel.Click, AddressOf Entry_Click
            entryPanel.IsHovered = True
            items.Add(entryPanel)
        Next

        ' Panels appear in the order they were added: summaries, then the footer, then entries.
        Me.lstEntries.SetItems(items.ToArray)
    End Sub

    Private Shared Sub Entry_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim stringKey As Integer = 14
        System.Windows.Forms.MessageBox.Show(CType(sender, Control).Text, [Module].Decode("", stringKey))
    End Sub

    Private Sub Entry_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Me.lblWndDescrition.Text = Nothing
    End Sub

    Private Sub Entry_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Me.lblWndDescrition.Text = CStr(CType(sender, Control).Tag)
    End Sub

    ''' <summary>
    ''' Both counters advance together, so the first matching ID's position indexes the
    ''' descriptions; for ID 5, found at position 4, AttributeDescriptions(4) is returned.
    ''' </summary>
    Private Shared Function GetAttributeDescription(ByVal attributeId As Integer) As String
        Dim index As Integer = 0
        Dim ids As Integer() = AttributeIds
        Dim position As Integer = 0
        Do While position < ids.Length
            Dim id As Integer = ids(position)
            If id <> attributeId Then
                index += 1
                position += 1
            Else
                Exit Do
            End If
        Loop
        If position >= ids.Length Then
            Return Nothing
        Else
            Return AttributeDescriptions(index)
        End If

    End Function

    Shared Sub New()

        Dim stringKey As Integer = 14
        ' Each line-feed-separated piece lines up by position with AttributeIds, so there must be
        ' at least as many pieces as IDs.
        AttributeDescriptions = [Module].Decode("", stringKey).Split(New Char() {ControlChars.Lf})
        ' The search stops at the first match, so for 190, which appears twice, only the earlier
        ' position is ever reached.
        AttributeIds = New Integer() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 190, 190, 191, 192, 193, 194, 195, 196, 197, 198, 199, 200, 201, _
            202, 203, 204, 205, 206, 207, 208, 209, 220, 221, 222, 223, 224, 225, 226, 227, _
            228, 230, 231, 240, 250}

    End Sub

End Class
