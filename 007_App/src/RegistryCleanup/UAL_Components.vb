' RuleCatalog supplies a fixed list of three SettingOption rules, titled bnj, with no hint.
' SelectableNode shows a character and a label, and when it is selected or cleared it first clears
' every node in its group.
Namespace RegistryCleanup
Friend Class RuleCatalog
    Implements IItemSource

    Public ReadOnly Property Title() As String Implements IItemSource.Title
        Get
            Return ResourceStrings.bnj()
        End Get
    End Property
    Public ReadOnly Property Hint() As String Implements IItemSource.Hint
        Get
            Return Nothing
        End Get
    End Property
    Public ReadOnly Property Rules() As IScanItem() Implements IItemSource.Rules
        Get
            Return m_ComponentActions
        End Get
    End Property

    Private m_ComponentActions As IScanItem()
    Sub New()
        ' The array is built once per instance, and Rules returns this same array each time.
        Me.m_ComponentActions = New IScanItem() { _
            New SettingOption(ResourceStrings.bnk(), ResourceStrings.bnl(), False), _
            New SettingOption(ResourceStrings.bnm(), ResourceStrings.bnn(), True), _
            New SettingOption(ResourceStrings.bno(), ResourceStrings.bnp(), False)}
    End Sub
End Class
Public Class SelectableNode
    Implements IScanItem
    Public Sub New(ByVal menuKeyChar As Char, ByVal menuKeyString As String)
        Me.symbol = menuKeyChar
        Me.labelText = menuKeyString
    End Sub

    Public Property IsSelected() As Boolean Implements IScanItem.Value
        Get
            Return Me.selected
        End Get
        Set(ByVal value As Boolean)
            ' Setting either value first clears every node in groupMembers. So setting True leaves
            ' this node the only selected one among them, and setting False clears them all.
            For Each menuKey As SelectableNode In Me.groupMembers
                menuKey.selected = False
            Next
            Me.selected = value
        End Set
    End Property

    Public ReadOnly Property DisplayText() As String Implements IScanItem.Title
        Get
            ' The display text is the symbol alone, or the symbol followed by bmu when
            ' appendSuffix is set.
            If Me.appendSuffix Then
                Return String.Concat(Me.symbol, ResourceStrings.bmu())
            End If
            Return Me.symbol.ToString
        End Get
    End Property
    Public ReadOnly Property Label() As String Implements IScanItem.Description
        Get
            Return Me.labelText
        End Get
    End Property


    Private symbol As Char
    Private labelText As String
    Private appendSuffix As Boolean
    Private selected As Boolean
    Private groupMembers As List(Of SelectableNode)
End Class
End Namespace
