<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DescriptionPanel
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    Private Sub InitializeComponent()
        Dim key As Integer = 15
        Me.CategoryLinks = New CategoryLinkPanel()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = [Module].Decode("", key)
        '
        'CategoryLinks
        '
        Me.CategoryLinks.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.CategoryLinks.Location = New System.Drawing.Point(15, 30)
        Me.CategoryLinks.Name = [Module].Decode("", key)
        Me.CategoryLinks.Size = New System.Drawing.Size(493, 78)
        Me.CategoryLinks.TabIndex = 6
        Me.CategoryLinks.SetGroup(Nothing)
        '
        'DescriptionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        SetTitle([Module].Decode("", key))
        Me.Controls.Add(Me.CategoryLinks)
        Me.Name = [Module].Decode("", key)
        Me.Size = New System.Drawing.Size(526, 79)
        Me.Controls.SetChildIndex(Me.CategoryLinks, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)

    End Sub

    Private CategoryLinks As CategoryLinkPanel

End Class
