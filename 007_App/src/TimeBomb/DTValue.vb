Namespace TimeBombStore

    ''' <summary>One named value of a stored trial node (TreeNode).</summary>
    <Serializable()> _
    Public Class DTValue

        Public ID As String
        Public Value As String

        Public Sub New(ByVal id As String, ByVal value As String)
            Me.ID = id
            Me.Value = value
        End Sub

    End Class

End Namespace
