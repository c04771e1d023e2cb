Namespace RegistryScan
    Partial Friend Class OptionsPage
        Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac

        ''' <summary>
        ''' Builds the option list once per page instance; the order here is the order that Options
        ''' hands out.
        ''' </summary>
        Public Sub New()
            ' Only the second item gets True as its third argument.
            Me.optionItems = New IRegistryItem() {New ItemLabel(Strings2.bvx(), Strings2.dcd(), False), New ItemLabel(Strings2.bxc(), Strings2.bwj(), True), New ItemLabel(Strings2.dce(), Strings2.dcf(), False)}
        End Sub

        Public ReadOnly Property Title() As String Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac.Title
            Get
                ' The title is fetched on every read rather than stored, unlike the option list.
                Return Strings2.dcc()
            End Get
        End Property

        Public ReadOnly Property Hint() As String Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac.Hint
            Get
                ' This page has no hint text.
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Options() As IRegistryItem() Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac.Options
            Get
                ' Returns the field's array itself, not a copy, so all callers share one array and
                ' any element replaced by a caller shows up in later reads.
                Return Me.optionItems
            End Get
        End Property

    End Class
End Namespace
