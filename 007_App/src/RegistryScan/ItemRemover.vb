Namespace RegistryScan
    ''' <summary>
    ''' Deletes the checked items and drops them from the list; unchecked items stay.
    ''' </summary>
    Friend Class ItemRemover(Of T As {EventArgs, IDeletable})
        Inherits RegistryScannerBase2(Of T)

        Private items As List(Of T)

        Public Sub New(ByVal list As List(Of T))
            items = list
            AllowCancel = False
        End Sub

        Protected Overrides Sub StartScan()
            Me.RemoveItems()
        End Sub

        Private Sub RemoveItems()
            Try
                ' The loop runs over a copy, because items.Remove during a For Each over the list
                ' would break the enumerator. For an empty list this is a zero-length array.
                Dim snapshot(items.Count - 1) As T
                items.CopyTo(snapshot)
                For Each item As T In snapshot
                    If item.IsChecked Then
                        Try
                            ' A failed delete is logged, and the item is still removed and raised
                            ' as a result.
                            item.Delete()
                        Catch wException As StopException
                            Throw
                        Catch ex As Exception
                            Log.WriteException(ex)
                        End Try
                        items.Remove(item)
                        Me.RaiseResultFound(item)
                    End If
                    Me.CheckCancelled()
                Next
            Catch wException As StopException
                Throw
            Catch ex As Exception
                Log.WriteException(ex)
            End Try
        End Sub
    End Class
End Namespace
