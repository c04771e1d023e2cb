' Lists the drive letters A to Z that no logical drive currently uses, and exposes each one as an
' item that can be selected. GetItems builds the list through LoadDrives on its first call and
' then returns the cached array. Every DriveItem holds a reference to that same array, so
' selecting one item clears all the others and at most one letter is selected at a time.
Namespace Scanner
    Public Class DriveSource
        Implements __n5feceb66ffc86f38d952786c.__ndf4f4518ead1fa9e23950735

        ''' <summary>
        ''' Stays Nothing until LoadDrives runs. At runtime it is a DriveItem array, which the cast
        ''' in LoadDrives depends on.
        ''' </summary>
        Private drives As __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e()

        Public Function GetName() As String Implements __n5feceb66ffc86f38d952786c.__ndf4f4518ead1fa9e23950735._1
            Return bq.akq
        End Function
        Public Function GetGroup() As String Implements __n5feceb66ffc86f38d952786c.__ndf4f4518ead1fa9e23950735._7
            Return Nothing
        End Function
        Public Function GetItems() As __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e() Implements __n5feceb66ffc86f38d952786c.__ndf4f4518ead1fa9e23950735._f
            If drives Is Nothing Then LoadDrives()
            Return drives
        End Function
#Region "Substanie"
        Private Class DriveItem
            Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e
            Private selected As Boolean
            Private letter As Char
            ''' <summary>
            ''' This is the whole array the item belongs to, including the item itself, and
            ''' SetEnabled walks it.
            ''' </summary>
            Private siblings As DriveSource.DriveItem()
            Sub New(ByVal driveLetter As Char, ByVal allItems As DriveSource.DriveItem())
                letter = driveLetter
                siblings = allItems
            End Sub
            Public Function GetName() As String Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._1
                Return letter.ToString
            End Function
            Public Function GetGroup() As String Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._7
                Return bq.akp
            End Function
            Public Function IsEnabled() As Boolean Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._c
                Return selected
            End Function
            ''' <summary>
            ''' Every sibling is cleared before this item is set. SetEnabled(True) therefore leaves
            ''' exactly this item selected, and SetEnabled(False) leaves none selected.
            ''' </summary>
            Public Sub SetEnabled(ByVal Value As Boolean) Implements __n5feceb66ffc86f38d952786c.__nfb86766ad3ab1610e292674e._C
                For i As Integer = 0 To siblings.Length - 1
                    siblings(i).selected = False
                Next
                selected = Value
            End Sub
        End Class
#End Region
#Region "Hladanie"
        Public Sub LoadDrives()
            Dim drajvy() As String
            drajvy = Environment.GetLogicalDrives

            Dim dd As List(Of Char)
            dd = New List(Of Char)
            ' Each letter is added, then removed again if any logical drive root starts with it,
            ' ignoring case. With drives C:\ and D:\ the list ends as A, B and E through Z, which
            ' is 24 letters.
            For code As Integer = AscW("A"c) To AscW("Z"c)
                Dim i As Char = ChrW(code)
                dd.Add(i)
                For Each dj As String In drajvy
                    If dj(0).ToString.ToUpper = i.ToString.ToUpper Then
                        dd.Remove(i)
                        Exit For
                    End If
                Next
            Next
            ' When all 26 letters are in use, dd is empty and this creates a zero-length array
            ' rather than Nothing, so GetItems does not reload.
            drives = New DriveItem(dd.Count - 1) {}

            Dim j As Integer = 0
            For Each dj As Char In dd
                ' The array is passed while it is still being filled. Because it is shared by
                ' reference, each item later sees all of its siblings.
                drives(j) = New DriveItem(dj, CType(drives, DriveItem()))
                j += 1
            Next
        End Sub
#End Region
    End Class
End Namespace
