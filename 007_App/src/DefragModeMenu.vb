''' <summary>
''' Supplies a fixed list of nine defragmentation modes, plus the caption for the control that
''' offers them. The constructor builds the array once, and DefragModes hands back that same
''' instance.
''' </summary>
Friend Class DefragModeMenu
    Implements IDefragModeSource

    Private modes As DefragMode()

    Sub New()
        ' Array order sets each mode's index: the entry at position n uses key defragmoden, for 0
        ' to 8. Only the second entry passes True.
        modes = New DefragMode() { _
           New DefragModeOption("fixup, do not optimize", "defragmode0", False), _
           New DefragModeOption("fixup, and fast optimization", "defragmode1", True), _
           New DefragModeOption("force together", "defragmode2", False), _
           New DefragModeOption("move to end of disk", "defragmode3", False), _
             New DefragModeOption("sort files by name", "defragmode4", False), _
            New DefragModeOption("sort files by size (smallest first)", "defragmode5", False), _
            New DefragModeOption("sort files by last access (newest first)", "defragmode6", False), _
            New DefragModeOption("sort files by last change (oldest first)", "defragmode7", False), _
            New DefragModeOption("sort files by creation time (oldest first)", "defragmode8", False) _
        }
    End Sub

    Public ReadOnly Property ControlName() As String Implements IDefragModeSource.ControlName
        Get
            Return "Select defragmetation type"
        End Get
    End Property

    Public ReadOnly Property DefragModes() As DefragMode()
        Get
            ' Every call returns the same array reference, not a copy.
            Return modes
        End Get
    End Property
End Class
