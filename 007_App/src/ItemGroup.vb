''' <summary>
''' Wraps a fixed set of boolean tweakers as one select tweaker. Its values are the array passed to
''' the constructor, held by reference, and its name and description are blank.
''' </summary>
Friend Class ItemGroup
    Implements ISelectTweaker

    Private pGroups As IBooleanTweaker()

    Public Sub New(ByVal ParamArray Groups As IBooleanTweaker())
        pGroups = Groups
    End Sub

    Public ReadOnly Property DisplayName() As String Implements ISelectTweaker.Name
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Items() As IBooleanTweaker() Implements ISelectTweaker.Values
        Get
            Return pGroups
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements ISelectTweaker.Description
        Get
            Return ""
        End Get
    End Property

End Class
