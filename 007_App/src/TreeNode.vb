''' <summary>
''' Presents a tree node as an IBooleanTweaker. Name comes from Key, with a suffix added when
''' Isolated is set. Description comes from Caption, and Value from the node's selection flag.
''' Setting Value clears the flags of the direct children.
''' </summary>
Public Class TreeNode
    Implements IBooleanTweaker

#Region "Properties"

    Public Key As Char
    Public Caption As String
    Public Isolated As Boolean

    Private m_IsSelected As Boolean

    Public Children As TreeNode()


    Public ReadOnly Property DisplayKey() As String Implements IBooleanTweaker.Name
        Get
            If Isolated Then
                ' The suffix marks isolated nodes. Otherwise the bare key character is returned.
                Return Key & [Module].Decode("", 4)
            Else
                Return Key.ToString()
            End If
        End Get
    End Property

    Public ReadOnly Property Text() As String Implements IBooleanTweaker.Description
        Get
            Return Caption
        End Get
    End Property

    Public Property IsSelected() As Boolean Implements IBooleanTweaker.Value
        Get
            Return m_IsSelected
        End Get
        Set(ByVal value As Boolean)
            ' Children must be assigned before this setter runs, because the constructor leaves it
            ' Nothing and For Each would then throw.
            For Each child As TreeNode In Children
                ' This writes the field directly, so only direct children are cleared and
                ' grandchildren keep their state.
                child.m_IsSelected = False
            Next
            m_IsSelected = value
        End Set
    End Property

#End Region

#Region "Construction"

    Sub New(ByVal p_key As Char, ByVal p_caption As String)
        Key = p_key
        Caption = p_caption
    End Sub

#End Region

End Class
