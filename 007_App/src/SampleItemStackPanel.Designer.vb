Partial Class SampleItemStackPanel
    Inherits ItemStackPanel


#Region " BESTOW OF DEATH "

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not (components Is Nothing)) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub


#End Region


#Region " ATTRIBUTES "

    Private components As System.ComponentModel.IContainer = Nothing


#End Region


    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'SampleItemStackPanel
        '
        Me.Name = ""
        Me.Size = New System.Drawing.Size(635, 380)
        Me.ResumeLayout(False)
    End Sub

End Class
