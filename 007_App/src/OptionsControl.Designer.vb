Partial Class OptionsControl
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If

        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me.linkPanel = New CategoryLinkPanel()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = ""
        '
        'linkPanel
        '
        Me.linkPanel.Location = New System.Drawing.Point(15, 30)
        Me.linkPanel.Name = ""
        Me.linkPanel.Size = New System.Drawing.Size(493, 49)
        Me.linkPanel.TabIndex = 6

        Me.linkPanel.SetGroup(Nothing)
        '
        'OptionsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.linkPanel)
        Me.Name = ""

        Me.Size = New System.Drawing.Size(526, 80)
        Me.Controls.SetChildIndex(Me.linkPanel, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)

    End Sub

    Private linkPanel As CategoryLinkPanel
End Class
