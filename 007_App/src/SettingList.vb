Friend Class SettingList
    Implements IPathProvider

    Public ReadOnly Property Name() As String
        Get
            Return "Thermal Sensors"
        End Get
    End Property

    Public ReadOnly Property Items() As ButtonStyle()
        Get
            Return Me._states
        End Get
    End Property

    Private Function GetItems() As ButtonStyle() Implements IPathProvider.GetItems
        Return Me.Items
    End Function

    Private _states As ButtonStyle()

    Public Sub Load()
        Me._states = PathTools.GetDrives()
        For Each node As TreeNode In Me._states
            node.Children = CType(Me._states, TreeNode())
        Next
        For Each item As String In SettingsStore.GetSubKeyNames()
            For Each tState As TreeNode In Me._states
                If item <> tState.Key.ToString Then Continue For
                tState.Isolated = True
                Exit For
            Next
        Next
    End Sub

End Class
