''' <summary>
''' Offers a single-choice list of the drive letters A to Z that no logical drive currently uses.
''' The node array is built on the first read of Nodes, and every node keeps a reference to that
''' same array. Setting any node's value first clears all nodes, so at most one stays checked.
''' </summary>
Public Class DriveTree
    Implements ISelectTweaker

    ''' <summary>
    ''' Stays Nothing until LoadDrives runs; each call replaces it with a new array.
    ''' </summary>
    Private drives() As IBooleanTweaker

    Private Class DriveNode
        Implements IBooleanTweaker

        Private letter As Char
        Private group() As DriveNode
        Private checkedValue As Boolean

        Public Sub New(ByVal driveLetter As Char, ByVal nodeGroup As DriveNode())
            letter = driveLetter
            group = nodeGroup
        End Sub 'New

        Public ReadOnly Property Label() As System.String Implements IBooleanTweaker.Name
            Get
                Return letter.ToString
            End Get
        End Property

        Public ReadOnly Property Tooltip() As System.String Implements IBooleanTweaker.Description
            Get
                Return Decode("", 10)
            End Get
        End Property

        Public Property IsChecked() As System.Boolean Implements IBooleanTweaker.Value
            Get
                Return checkedValue
            End Get
            Set(ByVal Value As System.Boolean)
                ' The group includes this node, so setting False leaves every node unchecked.
                For Each node As DriveNode In group
                    node.checkedValue = False
                Next

                checkedValue = Value
            End Set
        End Property

    End Class 'DriveNode

    Public ReadOnly Property Caption() As System.String Implements ISelectTweaker.Name
        Get
            Return Decode("", 1)
        End Get
    End Property

    Public Sub LoadDrives()
        Dim logicalDrives() As String = Environment.GetLogicalDrives()
        Dim freeLetters As New List(Of Char)

        ' Each letter is added, then removed if any drive string starts with it, ignoring case;
        ' with "C:\" and "D:\" present, 24 letters remain: A, B and E to Z.
        Dim cur As Char = "A"c
        While cur <= "Z"c
            freeLetters.Add(cur)

            For i As Integer = 0 To logicalDrives.Length - 1 Step 1
                Dim drive As String = logicalDrives(i)

                If drive(0).ToString.ToUpper = cur.ToString.ToUpper Then
                    freeLetters.Remove(cur)
                    Exit For
                End If
            Next

            cur = Chr(Asc(cur) + 1)
        End While

        ' VB takes the upper index here, so 24 letters give bounds 0 to 23, and no free letters
        ' give an empty array.
        drives = New DriveNode(freeLetters.Count - 1) {}
        Dim i2 As Integer = 0
        For Each ch As Char In freeLetters
            ' The cast works because the array was created as DriveNode(); nodes get the array
            ' before it is full, but only read it later.
            drives(i2) = New DriveNode(ch, CType(drives, DriveNode()))
            i2 = i2 + 1
        Next
    End Sub 'LoadDrives

    Public ReadOnly Property Nodes() As IBooleanTweaker() Implements ISelectTweaker.Values
        Get
            If drives Is Nothing Then
                Me.LoadDrives()
            End If

            Return Me.drives
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements ISelectTweaker.Description
        Get
            Return ""
        End Get
    End Property

End Class 'DriveTree
