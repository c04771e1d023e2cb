' Holds a serializable tree node: its name split into parts, plus ID/value pairs that GetValue
' looks up by ID.
Namespace TimeBombStore

    <Serializable()> _
    Public Class TreeNode

        Private _fullName() As String
        Private _values() As DTValue

        ''' <summary>
        ''' Leaves both arrays Nothing until the properties assign them.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal fullNameParts() As String, ByVal nodeValues() As DTValue)
            ' Keeps the caller's array references, so later edits to those arrays show through
            ' this node.
            _fullName = fullNameParts
            _values = nodeValues
        End Sub

#Region "Properties"

        ''' <summary>
        ''' Scans the values in order and returns the first exact ID match, so later duplicates are
        ''' ignored; no match returns Nothing.
        ''' </summary>
        Public Function GetValue(ByVal id As String) As String

            For Each value As DTValue In _values
                If value.ID = id Then
                    Return value.Value
                End If
            Next

            Return Nothing

        End Function

        Public Property FullName() As String()
            Get
                Return _fullName
            End Get
            Set(ByVal value As String())
                _fullName = value
            End Set
        End Property

        Public Property Values() As DTValue()
            Get
                Return _values
            End Get
            Set(ByVal value As DTValue())
                _values = value
            End Set
        End Property

#End Region

    End Class

End Namespace
