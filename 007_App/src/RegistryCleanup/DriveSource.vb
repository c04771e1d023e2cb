' Offers the letters A–Z that no mounted logical drive uses, as a list of scan items built lazily
' on the first Children read. LoadDrives makes one DriveEntry per unused letter, and every entry
' holds the same array as its siblings. Setting Value on any entry therefore clears all of them
' first, so at most one letter stays checked.
Namespace RegistryCleanup
    Public Class DriveSource
        Implements IItemSource

        ''' <summary>
        ''' Stays Nothing until Children or LoadDrives runs, then is reused; only another LoadDrives
        ''' call rebuilds it.
        ''' </summary>
        Private drives As IScanItem()

        Public ReadOnly Property Title() As String Implements IItemSource.Title
            Get
                Return ResourceStrings.cas()
            End Get
        End Property

        Public ReadOnly Property Description() As String Implements IItemSource.Description
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Children() As IScanItem() Implements IItemSource.Children
            Get
                If drives Is Nothing Then
                    LoadDrives()
                End If
                Return drives
            End Get
        End Property

        ''' <summary>
        ''' Compares only the first character of each GetLogicalDrives entry with each letter,
        ''' ignoring case; e.g. with C:\ and D:\ mounted, 24 letters remain. If all 26 are taken,
        ''' the array is empty rather than Nothing.
        ''' </summary>
        Public Sub LoadDrives()
            Dim logicalDrives As String() = Environment.GetLogicalDrives()
            Dim freeLetters As New List(Of Char)
            Dim letter As Char = "A"c
            Do While letter <= "Z"c
                freeLetters.Add(letter)
                For Each drive As String In logicalDrives
                    If drive(0).ToString().ToUpper() = letter.ToString().ToUpper() Then
                        freeLetters.Remove(letter)
                        Exit For
                    End If
                Next
                ' Steps to the next code point; after Z it becomes [, which ends the loop.
                letter = ChrW(AscW(letter) + 1)
            Loop
            drives = New DriveEntry(freeLetters.Count - 1) {}
            Dim index As Integer = 0
            For Each freeLetter As Char In freeLetters
                ' The array's runtime type is DriveEntry(), so the cast succeeds and each entry
                ' gets this same array, including slots filled later in the loop.
                drives(index) = New DriveEntry(freeLetter, DirectCast(drives, DriveEntry()))
                index += 1
            Next
        End Sub

        Public Sub New()
        End Sub

        Private Class DriveEntry
            Implements IScanItem

            Private letter As Char
            Private siblings As DriveEntry()
            Private isChecked As Boolean

            Public Sub New(ByVal letter As Char, ByVal siblings As DriveEntry())
                Me.letter = letter
                Me.siblings = siblings
            End Sub

            Public ReadOnly Property Title() As String Implements IScanItem.Title
                Get
                    Return letter.ToString()
                End Get
            End Property

            Public ReadOnly Property Description() As String Implements IScanItem.Description
                Get
                    Return ResourceStrings.car()
                End Get
            End Property

            ''' <summary>
            ''' Any set, even to False, first clears every entry in the shared array, this one
            ''' included, and then stores the new value.
            ''' </summary>
            Public Property Value() As Boolean Implements IScanItem.Value
                Get
                    Return isChecked
                End Get
                Set(ByVal value As Boolean)
                    For Each sibling As DriveEntry In siblings
                        sibling.isChecked = False
                    Next
                    isChecked = value
                End Set
            End Property
        End Class
    End Class
End Namespace
