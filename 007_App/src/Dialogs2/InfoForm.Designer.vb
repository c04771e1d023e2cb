Namespace Dialogs2
Partial Class InfoForm
    Inherits __n6b86b273ff34fce19d6b804e.BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container = Nothing
    Private visitLink As System.Windows.Forms.LinkLabel
    Private captionLabel As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.captionLabel = New System.Windows.Forms.Label
        Me.visitLink = New System.Windows.Forms.LinkLabel
        Me.captionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.captionLabel.AutoEllipsis = True
        Me.captionLabel.Location = New System.Drawing.Point(11, 27)
        Me.captionLabel.Name = Global.Z.ResourceText.cc()
        Me.captionLabel.Size = New System.Drawing.Size(498, 14)
        Me.captionLabel.TabIndex = 0
        Me.captionLabel.Text = Global.Z.ResourceText.cd()
        Me.captionLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.visitLink.AutoSize = True
        Me.visitLink.Location = New System.Drawing.Point(231, 55)
        Me.visitLink.Name = Global.Z.ResourceText.ce()
        Me.visitLink.Size = New System.Drawing.Size(78, 13)
        Me.visitLink.TabIndex = 2
        Me.visitLink.TabStop = True
        Me.visitLink.Text = Global.Z.ResourceText.cf()
        AddHandler visitLink.LinkClicked, AddressOf VisitLink_LinkClicked
        MyBase.Controls.Add(Me.visitLink)
        MyBase.Controls.Add(Me.captionLabel)
        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        MyBase.ClientSize = New System.Drawing.Size(531, 89)
        MyBase.Name = Global.Z.ResourceText.cg()
        MyBase.ShowInTaskbar = False
        Me.Text = Global.Z.ResourceText.ch()
        MyBase.ResumeLayout(False)

    End Sub

End Class
End Namespace
