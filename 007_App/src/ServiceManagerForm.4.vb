' Sorts ListView rows by one column's text and routes menu clicks and key presses to service
' actions defined in the form's other partial files. ColumnSorter compares two rows by the text in
' the chosen column and returns a result for the chosen direction. The Service menu handler stops
' or starts the service depending on whether ExitButton is enabled. The View, Help and Tools menus
' each open a service console, folder or tool.
Partial Public Class ServiceManagerForm
    Inherits System.Windows.Forms.Form

#Region "Nested Classes"
    Public Class ColumnSorter
        Implements IComparer
        Public Enum SortDirection
            Ascending = 0
            Descending = 1
        End Enum
        ''' <summary>
        ''' Index 0 reads the item's own Text. Any other index reads SubItems, so both rows must
        ''' have that many subitems or the lookup throws.
        ''' </summary>
        Public _columnIndex As Integer
        Public _sortDirection As SortDirection
        Public Sub New(ByVal columnIndex As Integer, ByVal sortDirection As SortDirection)
            _columnIndex = columnIndex : _sortDirection = sortDirection
        End Sub
        ''' <summary>
        ''' Compares two rows as strings and flips the sign for Descending. For example, "a" against
        ''' "b" gives -1 when ascending and 1 when descending. Identical strings give 0.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim firstText As String = Nothing, secondText As String = Nothing
            Dim result As Integer = 0
            Dim firstItem As ListViewItem = CType(x, ListViewItem)
            Dim secondItem As ListViewItem = CType(y, ListViewItem)
            If _columnIndex <> 0 Then
                firstText = firstItem.SubItems.Item(_columnIndex).Text : secondText = secondItem.SubItems.Item(_columnIndex).Text
            Else
                firstText = firstItem.Text : secondText = secondItem.Text
            End If

            If Not String.Equals(firstText, secondText) Then
                ' Texts that differ but are neither less nor greater, which a text-mode string
                ' comparison can produce, also count as equal.
                If firstText <= secondText Then
                    If firstText < secondText Then
                        If _sortDirection <> SortDirection.Ascending Then
                            result = 1
                        Else
                            result = -1
                        End If
                    Else
                        result = 0
                    End If
                Else
                    If _sortDirection <> SortDirection.Ascending Then
                        result = -1
                    Else
                        result = 1
                    End If
                End If
            Else
                result = 0
            End If
            Return result
        End Function
    End Class
#End Region

#Region "Event Handler"
    Private Sub UpdateButtonState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceMenu.Click
        ' A disabled ExitButton is read as the service running, so the click stops it; otherwise
        ' the click starts it.
        If Not ExitButton.Enabled Then
            StopService()
        Else
            StartService()
        End If
    End Sub

    Private Sub HandleFirstButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewMenu.Click
        LaunchServiceConsole()
    End Sub

    Private Sub HandleSecondButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click
        LaunchServiceFolder()
    End Sub

    Private Sub HandleThirdButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsMenu.Click
        LaunchServiceTool()
    End Sub

    ''' <summary>
    ''' Any key press only re-evaluates which buttons are enabled.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        RefreshButtonStates()
    End Sub
#End Region

End Class
