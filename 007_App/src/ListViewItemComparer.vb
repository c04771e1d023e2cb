Imports System.Collections
Imports System.Windows.Forms
Imports System.Globalization

' This class is an implementation of the 'IComparer' Interface.
' IComparer requires a method called "Compare" which compares 
' two objects passed as parameters.
' IComparer is used by ListView, TreeView, Array, then object
' requires sorting.
Public Class ListViewItemComparer
    Implements System.Collections.IComparer

    Private Shared sCompareHelper As ListViewItemComparer

    ' Specifies if the stored items sort order is ascending. The
    ' default value is True.
    Protected _ascending As Boolean = True

    ' Specifies the column to be sorted. The value of -1 indicates that no
    ' column has yet been assigned for sorting.
    Protected _sortColumn As Integer = -1

    ' Specifies that the items in the columns should be treated as numbers or dates
    ' or strings. Default value is Text.
    Protected _sortType As SortType = SortType.Text

    ' Specifies the method of comparing strings (Binary or textual)
    ' Default is Textual
    Protected _compareMethod As CompareMethod = CompareMethod.Text

    ' Used to multiply the comparision result. Default is 1.
    Protected _direction As Integer = 1

    ' Store locale to use for comparing operations. By default
    ' CurrentCulture is used
    Protected _culture As CultureInfo = CultureInfo.CurrentCulture

    ' Performs sorting of specified column for specified ListView.
    Public Shared Sub OnColumnClick(ByVal pListView As ListView, _
                                    ByVal pColumnClickEventArgs As ColumnClickEventArgs)
        If (sCompareHelper Is Nothing) Then
            sCompareHelper = New ListViewItemComparer
            pListView.ListViewItemSorter = Nothing
        End If

        sCompareHelper.SetCulture(Decode("", 1))
        sCompareHelper.SetSortColumn(pColumnClickEventArgs.Column)
        sCompareHelper.SetSortType(sCompareHelper.DetectColumnType(pListView, pColumnClickEventArgs.Column))
        sCompareHelper.SetCompareMethod(CompareMethod.Binary)
        sCompareHelper.SetAscending(False)
        sCompareHelper.ToggleSortOrder()

        If pListView.ListViewItemSorter IsNot Nothing Then
            ' Start sorting
            pListView.Sort()
        Else
            ' Perform the sort with these new sort options.
            pListView.ListViewItemSorter = sCompareHelper
        End If
    End Sub

    ' Detects the type of the values stored in the specified column
    Public Overridable Function DetectColumnType(ByRef pListView As ListView, _
                                                 ByVal pColumn As Integer) As SortType
        If pListView Is Nothing Then
            Return SortType.Text
        End If
        If pColumn < 0 Then
            Return SortType.Text
        End If
        Dim lDateCount As Integer
        Dim lNumberCount As Integer
        Try
            lDateCount = 0
            lNumberCount = 0
            pListView.Cursor = Cursors.WaitCursor
            ' Grep every item
            For Each lItem As ListViewItem In pListView.Items
                If pColumn >= lItem.SubItems.Count Then
                    Continue For
                End If
                Dim lValue As String = lItem.SubItems(pColumn).Text
                If Len(lValue) > 0 Then
                    If lNumberCount > 0 Then
                        Try
                            Double.Parse(lValue, _culture.NumberFormat)
                        Catch
                            Return SortType.Text
                        End Try
                    ElseIf lDateCount > 0 Then
                        Try
                            Date.Parse(lValue, _culture.DateTimeFormat)
                        Catch
                            Return SortType.Text
                        End Try
                    Else
                        Try
                            Double.Parse(lValue, _culture.NumberFormat)
                            lNumberCount += 1
                        Catch
                            Try
                                Date.Parse(lValue, _culture.DateTimeFormat)
                                lDateCount += 1
                            Catch
                                Return SortType.Text
                            End Try
                        End Try
                    End If
                End If
            Next

            If lDateCount > 0 Then
                Return SortType.Date
            End If
            If lNumberCount > 0 Then
                Return SortType.Numeric
            End If
            Return SortType.Text
        Finally
            pListView.Cursor = Cursors.Default
        End Try
    End Function

    ' Reverses the sorting order
    Public Overridable Function ToggleSortOrder() As SortOrder
        Dim lResult As SortOrder = SortOrder.Ascending
        Select Case _direction
            Case -1
                _direction = 1
                Return SortOrder.Descending
            Case 0
                _direction = -1
                Return SortOrder.Ascending
            Case 1
                _direction = -1
                Return SortOrder.Ascending
        End Select
        Return lResult
    End Function

    ' This method is inherited from the IComparer interface.  It performs
    ' comparing operations, and returns an integer that indicates
    ' the order of x and y.  Objects to compare x and y are specified as parameters.
    Public Function Compare(ByVal pObjX As Object, ByVal pObjY As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim lX As String = ""
        Dim lY As String = ""
        Dim lListViewItemX As ListViewItem
        Dim lListViewItemY As ListViewItem
        Try
            ' Cast as ListViewItem because working with a ListView
            lListViewItemX = CType(pObjX, ListViewItem)
            lListViewItemY = CType(pObjY, ListViewItem)
        Catch
            Return 0
        End Try

        If _sortColumn < 0 Then
            ' Nothing to sort
            Return 0
        End If

        ' Column may be absent
        If _sortColumn < lListViewItemX.SubItems.Count Then
            lX = lListViewItemX.SubItems.Item(_sortColumn).Text
        End If
        If _sortColumn < lListViewItemY.SubItems.Count Then
            lY = lListViewItemY.SubItems.Item(_sortColumn).Text
        End If

        If Len(lX) = 0 Then
            If Len(lY) <> 0 Then
                Return _direction
            End If
            Return 0
        End If
        If Len(lY) = 0 Then
            Return -_direction
        End If

        ' Start comparing this 2 items
        Select Case _sortType
            Case SortType.Text
                If _ascending Then
                    Throw New System.Exception(Decode("", 14))
                End If
                Return -_direction * String.Compare(lX, lY, _compareMethod = CompareMethod.Text, _culture)
            Case SortType.Numeric
                ' Compare two parsed doubles
                Dim x1, y1 As Double
                Try
                    Dim lx1 As Double = CDbl(lX)
                    x1 = Double.Parse(lX, _culture.NumberFormat)
                Catch
                    ' In case of bad number - return 0
                    Return 0
                End Try
                Try
                    y1 = Double.Parse(lY, _culture.NumberFormat)
                Catch
                    Return 0
                End Try
                If x1 < y1 Then
                    Return _direction
                End If
                If x1 > y1 Then
                    Return -_direction
                End If
                Return 0
            Case SortType.Date
                ' Compare two parsed dates
                Dim x1, y1 As Date
                Try
                    x1 = Date.Parse(lX, _culture.DateTimeFormat)
                Catch
                    Return 0
                End Try
                Try
                    y1 = Date.Parse(lY, _culture.DateTimeFormat)
                Catch
                    Return 0
                End Try
                Return -_direction * Date.Compare(x1, y1)
        End Select
        Return 0
    End Function

    Public Overridable Sub SetSortColumn(ByVal Value As Integer)
        _sortColumn = Value
    End Sub

    Public Overridable Sub SetSortType(ByVal Value As SortType)
        _sortType = Value
    End Sub

    Public Overridable Sub SetAscending(ByVal Value As Boolean)
        _ascending = Value
    End Sub

    Public Overridable Sub SetCompareMethod(ByVal Value As CompareMethod)
        _compareMethod = Value
    End Sub

    Public Overridable Sub SetCulture(ByVal Value As String)
        Dim lLowerValue As String = LCase(Value)
        Select Case lLowerValue
            Case ""
                _culture = CultureInfo.CurrentCulture
            Case Decode("", 3)
                _culture = CultureInfo.InvariantCulture
            Case Else
                _culture = CultureInfo.CreateSpecificCulture(Value)
        End Select
    End Sub

    Public Enum SortType As Integer
        [Date] = 3
        Numeric = 2
        Text = 1
    End Enum
End Class
