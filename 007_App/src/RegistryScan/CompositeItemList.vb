' Wraps a fixed set of IRegistryItem objects as one list entry with a Strings2 caption and no
' tooltip.
Namespace RegistryScan
    Friend Class CompositeItemList
        Inherits ItemListBase

        Private m_Properties() As IRegistryItem

#Region " Constructors "

        Sub New(ByVal ParamArray properties() As IRegistryItem)
            Me.m_Properties = properties
        End Sub

#End Region

#Region " Properties "

        Public ReadOnly Property Caption() As String
            Get
                Return Strings2.def
            End Get
        End Property

        Public ReadOnly Property Tooltip() As String
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Returns the constructor's array itself, so a call to New with no arguments gives an
        ''' empty array here, not Nothing.
        ''' </summary>
        Public ReadOnly Property Children() As IRegistryItem()
            Get
                Return m_Properties
            End Get
        End Property

#End Region
    End Class
End Namespace
