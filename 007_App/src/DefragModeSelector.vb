''' <summary>
''' Builds a fixed list of nine defragmentation options and a title string for a choice prompt. The
''' constructor fills the list once, Choices exposes it, and the interface member a returns the same
''' title as Text.
''' </summary>
Friend Class DefragModeSelector
    Implements IChoicePrompt

    Private m_Choices As DefragOptionBase()

#Region " Constructors "

    Public Sub New()

        ' A bound of 8 gives indices 0 through 8, which is nine slots, so adding a mode means
        ' raising this bound and assigning the new index.
        Dim choiceList(8) As DefragOptionBase
        choiceList(0) = New DefragOption("fixup, do not optimize", "defragmode0", False)
        ' Only this entry passes True as the third argument; all others pass False.
        choiceList(1) = New DefragOption("fixup, and fast optimization", "defragmode1", True)
        choiceList(2) = New DefragOption("force together", "defragmode2", False)
        choiceList(3) = New DefragOption("move to end of disk", "defragmode3", False)
        choiceList(4) = New DefragOption("sort files by name", "defragmode4", False)
        choiceList(5) = New DefragOption("sort files by size (smallest first)", "defragmode5", False)
        choiceList(6) = New DefragOption("sort files by last access (newest first)", "defragmode6", False)
        choiceList(7) = New DefragOption("sort files by last change (oldest first)", "defragmode7", False)
        choiceList(8) = New DefragOption("sort files by creation time (oldest first)", "defragmode8", False)
        Me.m_Choices = choiceList

    End Sub

#End Region

#Region " Interface "

    Public ReadOnly Property Text() As String
        Get
            Return "Select defragmetation type"
        End Get
    End Property

    ''' <summary>
    ''' Delegates to Text, so both members return the same string.
    ''' </summary>
    Private Function IChoicePrompt_a() As String Implements IChoicePrompt.a

        Return Me.Text

    End Function

    Public ReadOnly Property Choices() As DefragOptionBase()
        Get
            ' Returns the stored array itself, so a caller that replaces an element changes what
            ' every later caller sees.
            Return m_Choices
        End Get
    End Property

#End Region

End Class
