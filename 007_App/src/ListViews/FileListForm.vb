' Shows a list of checkable rows that callers fill through AddColumns and AddItem, with each row's
' Tag holding an ICheckableItem. Clicking a header sorts by that column, numerically if the
' column's Tag is set and as text otherwise. A right-click over a selection opens the first
' selected row's own context menu, extended with commands that check or uncheck the selected rows
' or all rows. Callers read the outcome from their ICheckableItem objects once the form has
' closed.
Namespace ListViews
Partial Public Class FileListForm
    Inherits BaseForm

#Region "ColumnSort"
    ''' <summary>
    ''' Orders rows by the culture-sensitive text of one sub-item, and invertOrder negates the
    ''' result. Every row must have a sub-item at that index.
    ''' </summary>
    Private Class TextColumnComparer
        Implements System.Collections.IComparer

        Private ReadOnly column As Integer
        Private ReadOnly invertOrder As Boolean

        Public Sub New(ByVal column As Integer, ByVal invertOrder As Boolean)
            Me.column = column
            Me.invertOrder = invertOrder
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As [Object]) As Integer Implements System.Collections.IComparer.Compare
            Dim multiplicator As Integer = If(invertOrder, -1, 1)
            Return multiplicator * String.Compare(DirectCast(x, System.Windows.Forms.ListViewItem).SubItems(column).Text, DirectCast(y, System.Windows.Forms.ListViewItem).SubItems(column).Text)
        End Function
    End Class

    ''' <summary>
    ''' Orders rows by the value parsed from one sub-item. It falls back to ordinal text when
    ''' parsing fails.
    ''' </summary>
    Private Class NumericColumnComparer
        Implements System.Collections.IComparer

        Private ReadOnly column As Integer
        Private ReadOnly invertOrder As Boolean

        Public Sub New(ByVal column As Integer, ByVal invertOrder As Boolean)
            Me.column = column
            Me.invertOrder = invertOrder
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As [Object]) As Integer Implements System.Collections.IComparer.Compare
            ' The sign starts reversed because the expression below yields -1 when x is greater.
            ' With invertOrder False, x=2 and y=5 give -1 * 1 = -1, so smaller values come first,
            ' ascending like TextColumnComparer.
            Dim multiplicator As Integer = If(invertOrder, 1, -1)

            Try
                Dim xValue As Double = Double.Parse(DirectCast(x, System.Windows.Forms.ListViewItem).SubItems(column).Text)
                Dim yValue As Double = Double.Parse(DirectCast(y, System.Windows.Forms.ListViewItem).SubItems(column).Text)

                Return multiplicator * If(xValue > yValue, -1, If(xValue < yValue, 1, 0))
            Catch
                ' If either cell fails Double.Parse under the current culture, both cells are
                ' compared as ordinal text in the same direction.
                Return -multiplicator * String.Compare(DirectCast(x, System.Windows.Forms.ListViewItem).SubItems(column).Text, DirectCast(y, System.Windows.Forms.ListViewItem).SubItems(column).Text, StringComparison.Ordinal)
            End Try
        End Function
    End Class
#End Region

#Region "Konstruktor"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

#Region "Eventhandler"
    Private Sub lvOptions_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Acts only on a right-click while at least one row is selected; any other click does
        ' nothing here.
        If e.Button = System.Windows.Forms.MouseButtons.Right AndAlso lvOptions.SelectedItems IsNot Nothing AndAlso lvOptions.SelectedItems.Count > 0 Then
            ' The menu is the one held by the first selected item's Tag, which must be an ICheckableItem. The
            ' entries below are appended to that menu on every right-click.
            Dim options As System.Windows.Forms.ContextMenu = DirectCast(lvOptions.SelectedItems(0).Tag, ICheckableItem).ContextMenu

            options.MenuItems.Add(ResourceText.hq())
            options.MenuItems.Add(ResourceText.hr(), New System.EventHandler(AddressOf CheckSelected_Click))
            options.MenuItems.Add(ResourceText.hs(), New System.EventHandler(AddressOf UncheckSelected_Click))
            options.MenuItems.Add(ResourceText.hq())
            options.MenuItems.Add(ResourceText.ht(), New System.EventHandler(AddressOf CheckAll_Click))
            options.MenuItems.Add(ResourceText.hu(), New System.EventHandler(AddressOf UncheckAll_Click))

            ' Opens the menu at the click point, which is relative to the list view.
            options.Show(lvOptions, e.Location)
        End If
    End Sub

    Private Sub CheckSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each lvi As System.Windows.Forms.ListViewItem In lvOptions.SelectedItems
            lvi.Checked = True
        Next
    End Sub

    Private Sub UncheckSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each lvi As System.Windows.Forms.ListViewItem In lvOptions.SelectedItems
            lvi.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Unlike the selection commands, these walk every row. Setting Checked only changes the row;
    ''' the tags get the state when the form closes.
    ''' </summary>
    Private Sub CheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each lvi As System.Windows.Forms.ListViewItem In lvOptions.Items
            lvi.Checked = True
        Next
    End Sub

    Private Sub UncheckAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each lvi As System.Windows.Forms.ListViewItem In lvOptions.Items
            lvi.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' This runs on every close, Cancel included, and writes each row's check state back to its ICheckableItem
    ''' tag. Every item's Tag must be an ICheckableItem.
    ''' </summary>
    Private Sub FileListForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        For Each lvi As System.Windows.Forms.ListViewItem In lvOptions.Items
            DirectCast(lvi.Tag, ICheckableItem).IsChecked = lvi.Checked
        Next
    End Sub

    ''' <summary>
    ''' sortColumn starts at -1, which matches no column index, so the first header click never
    ''' flips sortInverted.
    ''' </summary>
    Private sortInverted As Boolean
    Private sortColumn As Integer = -1

    Private Sub lvOptions_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' A repeat click on the current column toggles the direction. A click on another column
        ' keeps the current direction instead of resetting it.
        If sortColumn = e.Column Then
            sortInverted = Not sortInverted
        End If

        sortColumn = e.Column

        ' Any non-Nothing Tag on the column header selects numeric sorting; the Tag's value itself
        ' is not read.
        If lvOptions.Columns(e.Column).Tag IsNot Nothing Then
            lvOptions.ListViewItemSorter = New NumericColumnComparer(e.Column, sortInverted)
        Else
            lvOptions.ListViewItemSorter = New TextColumnComparer(e.Column, sortInverted)
        End If
        lvOptions.Sort()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Close()
    End Sub
#End Region

#Region "Accessor"
    ''' <summary>
    ''' The row's Tag must be an ICheckableItem, because the right-click handler and the closing
    ''' handler cast it with DirectCast, which throws otherwise.
    ''' </summary>
    Public Sub AddItem(ByVal item As System.Windows.Forms.ListViewItem)
        lvOptions.Items.Add(item)
    End Sub

    ''' <summary>
    ''' Callers mark a column for numeric sorting by giving its header a non-Nothing Tag.
    ''' </summary>
    Public Sub AddColumns(ByVal columns As System.Windows.Forms.ColumnHeader())
        lvOptions.Columns.AddRange(columns)
    End Sub
#End Region

End Class
End Namespace
