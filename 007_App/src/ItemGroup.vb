Friend Class ItemGroup
    Implements IPathProvider

    Private pGroups As ButtonStyle()

    Public Sub New(ByVal ParamArray Groups As ButtonStyle())
        pGroups = Groups
    End Sub

    Public ReadOnly Property DisplayName() As String Implements IPathProvider.DisplayName
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Items() As ButtonStyle() Implements IPathProvider.Items
        Get
            Return pGroups
        End Get
    End Property

End Class
