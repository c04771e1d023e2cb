Namespace RegistryScan
    ''' <summary>
    ''' Deletes checked items and raises ResultFound for each of them as it leaves the list;
    ''' unchecked items stay.
    ''' </summary>
    Friend Class RemovalScanner(Of T As {EventArgs, IDeletableItem})
        Inherits ScanNotifier(Of T)

        Private items As List(Of T)

#Region " Methods "

        Private Sub DeleteMultiple()
            Try
                ' The loop runs over a copy because items.Remove would break a For Each over the
                ' list itself. An empty list gives ListArray(-1), a zero-length array, so the loop
                ' is skipped.
                Dim ListArray(items.Count - 1) As T 'Create a new array of the items
                items.CopyTo(ListArray) 'Copy items to the array that is what the for each will iterate directly
                For Each item As T In ListArray
                    If item.IsChecked Then
                        Try
                            item.Delete()
                        Catch ex As ControlFlowException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.OnDebug(ex)
                        End Try
                        ' Removed and raised even when Delete threw, so a failed deletion still
                        ' drops out of the list.
                        items.Remove(item)
                        RaiseResultFound(item)
                    End If
                    CheckRunning()
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try
        End Sub

#End Region

#Region " Methods "

        Protected Overrides Sub StartScan()
            DeleteMultiple()
        End Sub

#End Region

#Region " Constructors "

        Sub New(ByVal lst As List(Of T))
            Me.items = lst
            Me.isVirtual = False
        End Sub

#End Region

    End Class
End Namespace
