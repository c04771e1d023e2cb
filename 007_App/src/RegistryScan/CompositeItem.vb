' Holds the given LinkLabelEx controls as one group by storing them in the inherited Settings, and
' returns fixed Strings2 texts for Title and Hint.
Namespace RegistryScan
    Friend Class CompositeItem
        Inherits ItemGroupBase

#Region " Constructors "

        Sub New(ByVal ParamArray links() As LinkLabelEx)
            Me.Settings = links
        End Sub

#End Region

#Region " Properties "

        Public ReadOnly Property Title() As String
            Get
                Return Strings2.ctf
            End Get
        End Property

        Public ReadOnly Property Hint() As String
            Get
                Return Strings2.cte
            End Get
        End Property

#End Region

    End Class
End Namespace
