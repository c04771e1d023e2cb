Friend Class SettingList
    Implements ISelectTweaker

    Public ReadOnly Property Name() As String Implements ISelectTweaker.Name
        Get
            Return "Thermal Sensors"
        End Get
    End Property

    Public ReadOnly Property Items() As IBooleanTweaker() Implements ISelectTweaker.Values
        Get
            Return Me._states
        End Get
    End Property

    Private Function GetItems() As IBooleanTweaker()
        Return Me.Items
    End Function

    Private _states As IBooleanTweaker()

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

    Public ReadOnly Property Description() As String Implements ISelectTweaker.Description
        Get
            Return ""
        End Get
    End Property

End Class
