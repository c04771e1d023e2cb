' Deletes each checked item in a list shared with the caller, removes it from that list and raises
' the found-or-removed event for it. StartScan runs this pass. The constructor keeps the caller's
' list itself rather than a copy.
Namespace Removal
Friend Class CheckedItemRemover(Of T As {EventArgs, Global.ListViews.ICheckableItem})
    Inherits Global.ListViews.ScannerBase(Of T)

    Dim items As List(Of T)
    Public Sub New(ByVal list As List(Of T))
        MyBase.New()
        items = list
        ay = False
    End Sub
    Protected Overrides Sub StartScan()
        RemoveCheckedItems()
    End Sub
    Private Sub RemoveCheckedItems()
        Try
            ' Looping over a copy lets items.Remove run inside the loop; an empty list gives a
            ' zero-length array.
            Dim itemsArray(items.Count - 1) As T
            items.CopyTo(itemsArray)
            For Each item As T In itemsArray
                If item.IsChecked Then
                    ' If Delete fails, the error is reported and the item is still removed and
                    ' raised. Only ScanAbortException escapes. CheckRunning is called after every
                    ' item, checked or not.
                    Try
                        item.Delete()
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        __n6b86b273ff34fce19d6b804e.ErrorReporter.Wh(ex)
                    End Try
                    items.Remove(item)
                    RaiseFoundOrRemoved(item)
                End If
                CheckRunning()
            Next
        Catch ex As ScanAbortException
            Throw
        Catch ex As Exception
            __n6b86b273ff34fce19d6b804e.ErrorReporter.Wh(ex)
        End Try
    End Sub
End Class
End Namespace
