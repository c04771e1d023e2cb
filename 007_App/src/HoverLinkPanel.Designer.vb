Partial Class HoverLinkPanel
    Inherits System.Windows.Forms.UserControl

#Region " Code généré par le Concepteur Windows Form "

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Private tweakLeftLabel As System.Windows.Forms.Label
    Private tweakRightLabel As System.Windows.Forms.Label
    Private affectLeftLabel As System.Windows.Forms.Label
    Private affectRightLabel As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.tweakLeftLabel = New System.Windows.Forms.Label
        Me.tweakRightLabel = New System.Windows.Forms.Label
        Me.affectLeftLabel = New System.Windows.Forms.Label
        Me.affectRightLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tweakLeftLabel
        '
        Me.tweakLeftLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tweakLeftLabel.AutoEllipsis = True
        Me.tweakLeftLabel.Location = New System.Drawing.Point(12, 0)
        Me.tweakLeftLabel.Name = "tweakLeftLabel"
        Me.tweakLeftLabel.Size = New System.Drawing.Size(245, 14)
        Me.tweakLeftLabel.TabIndex = 0
        Me.tweakLeftLabel.Text = "tweakLeftLabel"
        Me.tweakLeftLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tweakRightLabel
        '
        Me.tweakRightLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tweakRightLabel.AutoEllipsis = True
        Me.tweakRightLabel.Location = New System.Drawing.Point(286, 0)
        Me.tweakRightLabel.Name = "tweakRightLabel"
        Me.tweakRightLabel.Size = New System.Drawing.Size(198, 14)
        Me.tweakRightLabel.TabIndex = 1
        Me.tweakRightLabel.Text = "tweakRightLabel"
        Me.tweakRightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'affectLeftLabel
        '
        Me.affectLeftLabel.Location = New System.Drawing.Point(2, 4)
        Me.affectLeftLabel.Name = "affectLeftLabel"
        Me.affectLeftLabel.Size = New System.Drawing.Size(22, 11)
        Me.affectLeftLabel.TabIndex = 2
        Me.affectLeftLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'affectRightLabel
        '
        Me.affectRightLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.affectRightLabel.Location = New System.Drawing.Point(472, 4)
        Me.affectRightLabel.Name = "affectRightLabel"
        Me.affectRightLabel.Size = New System.Drawing.Size(24, 11)
        Me.affectRightLabel.TabIndex = 3
        Me.affectRightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HoverLinkPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tweakRightLabel)
        Me.Controls.Add(Me.tweakLeftLabel)
        Me.Controls.Add(Me.affectLeftLabel)
        Me.Controls.Add(Me.affectRightLabel)
        Me.Name = "agu"
        Me.Size = New System.Drawing.Size(495, 14)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
