' An option identified by one character and a label, exposed through IRegistryItem. Key is that
' character, with dbn appended when isDefault is set. Setting IsSelected clears selected on every
' KeyOption in group and then stores the value on this one. If this option is in group, at most
' one option in the group stays selected.
Namespace RegistryScan
    Partial Public Class KeyOption
        Implements IRegistryItem

        Public Sub New(ByVal letter As Char, ByVal description As String)
            Me.keyChar = letter
            Me.labelText = description
        End Sub

#Region " IRegistryItem implementation "

        Public ReadOnly Property Key() As String Implements IRegistryItem.Key
            Get
                If Me.isDefault Then Return Me.keyChar & Strings2.dbn()
                Return Me.keyChar.ToString
            End Get
        End Property

        Public ReadOnly Property Label() As String Implements IRegistryItem.Label
            Get
                Return Me.labelText
            End Get
        End Property

        Public Property IsSelected() As Boolean Implements IRegistryItem.IsSelected
            Get
                Return Me.selected
            End Get
            Set(ByVal value As Boolean)
                For Each item As KeyOption In Me.group
                    item.selected = False
                Next
                Me.selected = value
            End Set
        End Property

#End Region

    End Class
End Namespace
