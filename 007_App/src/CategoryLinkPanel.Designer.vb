Partial Class CategoryLinkPanel
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso Not (components Is Nothing) Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Private Sub InitializeComponent()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.SingleChoiceLabel = New System.Windows.Forms.Label()
        Me.AdditionalLabel = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.FlowLayoutPanel1.Controls.Add(Me.AdditionalLabel)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(342, 50)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'SingleChoiceLabel
        '
        Me.SingleChoiceLabel.AutoSize = True
        Me.SingleChoiceLabel.Location = New System.Drawing.Point(3, 8)
        Me.SingleChoiceLabel.Name = "SingleChoiceLabel"
        Me.SingleChoiceLabel.Size = New System.Drawing.Size(35, 13)
        Me.SingleChoiceLabel.TabIndex = 3
        Me.SingleChoiceLabel.Text = ""
        '
        'AdditionalLabel
        '
        Me.AdditionalLabel.AutoSize = True
        Me.AdditionalLabel.Location = New System.Drawing.Point(3, 0)
        Me.AdditionalLabel.Name = "AdditionalLabel"
        Me.AdditionalLabel.Size = New System.Drawing.Size(57, 13)
        Me.AdditionalLabel.TabIndex = 0
        Me.AdditionalLabel.Text = ""
        Me.AdditionalLabel.Visible = False
        '
        'CategoryLinkPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.SingleChoiceLabel)
        Me.DoubleBuffered = True
        Me.Name = "fsTweakListEx"
        Me.Size = New System.Drawing.Size(342, 74)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Private SingleChoiceLabel As System.Windows.Forms.Label
    Private AdditionalLabel As System.Windows.Forms.Label
End Class
