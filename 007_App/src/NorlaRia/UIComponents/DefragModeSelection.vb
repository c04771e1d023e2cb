' Supplies a fixed list of nine defrag modes and a heading string for a mode-selection prompt.
Namespace NorlaRia.UIComponents
    Friend Class DefragModeSelection
        Implements IDefragOptionSource

        ''' <summary>
        ''' Array order sets each mode's position, and the keys defragmode0 to defragmode8 match
        ''' those positions; only the index-1 entry passes True as its third argument.
        ''' </summary>
        Private ReadOnly defragModes As DefragOption() = New DefragOption() {New DefragModeOption("fixup, do not optimize", "defragmode0", False), New DefragModeOption("fixup, and fast optimization", "defragmode1", True), New DefragModeOption("force together", "defragmode2", False), New DefragModeOption("move to end of disk", "defragmode3", False), New DefragModeOption("sort files by name", "defragmode4", False), New DefragModeOption("sort files by size (smallest first)", "defragmode5", False), New DefragModeOption("sort files by last access (newest first)", "defragmode6", False), New DefragModeOption("sort files by last change (oldest first)", "defragmode7", False), New DefragModeOption("sort files by creation time (oldest first)", "defragmode8", False)}

        ''' <summary>
        ''' Callers that use the IDefragOptionSource interface read this heading through member a.
        ''' </summary>
        Public ReadOnly Property Title As String Implements IDefragOptionSource.a
            Get
                Return "Select defragmetation type"
            End Get
        End Property

        ''' <summary>
        ''' Returns the field's own array, so every caller shares it and sees element changes made
        ''' through it.
        ''' </summary>
        Public ReadOnly Property Modes As DefragOption()
            Get
                Return defragModes
            End Get
        End Property
    End Class
End Namespace
