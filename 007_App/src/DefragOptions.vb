''' <summary>
''' Builds a fixed table of nine defragmentation modes, each with a label, a key string and a flag,
''' and stores it in the inherited field mm so that Modes can expose it along with a selection
''' prompt.
''' </summary>
Friend Class DefragOptions
    Inherits DefragOptionsBase

    Public Sub New()
        ' In Visual Basic, 8 is the upper bound, so this array has nine slots, indexed 0 to 8.
        Dim modes(8) As IDefragMode
        modes(0) = New DefragMode("fixup, do not optimize", "defragmode0", False)
        ' This is the only mode built with True as its third argument.
        modes(1) = New DefragMode("fixup, and fast optimization", "defragmode1", True)
        modes(2) = New DefragMode("force together", "defragmode2", False)
        modes(3) = New DefragMode("move to end of disk", "defragmode3", False)
        modes(4) = New DefragMode("sort files by name", "defragmode4", False)
        modes(5) = New DefragMode("sort files by size (smallest first)", "defragmode5", False)
        modes(6) = New DefragMode("sort files by last access (newest first)", "defragmode6", False)
        modes(7) = New DefragMode("sort files by last change (oldest first)", "defragmode7", False)
        modes(8) = New DefragMode("sort files by creation time (oldest first)", "defragmode8", False)
        mm = modes
    End Sub

    Public Overrides ReadOnly Property Description As String
        Get
            Return "Select defragmetation type"
        End Get
    End Property

    Public ReadOnly Property Modes As IDefragMode()
        Get
            ' Returns the array reference itself rather than a copy, so callers see the same nine
            ' entries that the constructor filled.
            Return mm
        End Get
    End Property
End Class
