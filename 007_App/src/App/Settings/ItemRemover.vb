Namespace App.Settings
	Partial Friend Class ItemRemover(Of T As {EventArgs, IRemovableItem})
		Inherits ScanBase(Of T)

		Public Sub New(ByVal itemList As List(Of T))
			pendingItems = itemList
			ReportsIssues = False
		End Sub

		Protected Overrides Sub StartScan()
			RemoveItems()
		End Sub

		Private Sub RemoveItems()
			Try
				' Iterates a copy because items are removed from pendingItems inside the loop,
				' which would break enumerating the list itself.
				Dim snapshot As T() = New T(pendingItems.Count - 1) {}
				pendingItems.CopyTo(snapshot)
				For Each item As T In snapshot
					If item.IsChecked Then
						Try
							item.Delete()
						Catch ex As FatalException
							Throw
						Catch exception1 As Exception
							ErrorLogger.Log(exception1)
						End Try
						' A checked item leaves the list and is reported even when Delete failed
						' and was only logged; unchecked items stay.
						pendingItems.Remove(item)
						ItemProcessed(item)
					End If
					ProcessEvents()
				Next item
			Catch ex As FatalException
				Throw
			Catch exception2 As Exception
				ErrorLogger.Log(exception2)
			End Try
		End Sub

	End Class
End Namespace
