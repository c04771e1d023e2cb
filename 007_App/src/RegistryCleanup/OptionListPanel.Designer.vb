Namespace RegistryCleanup
    Partial Class OptionListPanel
        Inherits System.Windows.Forms.UserControl

        'UserControl overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Private Sub InitializeComponent()
            Me.flowOptions = New System.Windows.Forms.FlowLayoutPanel
            Me.lblTitle = New System.Windows.Forms.Label
            Me.lblNoOptions = New System.Windows.Forms.Label
            Me.flowOptions.SuspendLayout()
            Me.SuspendLayout()
            '
            'flowOptions
            '
            Me.flowOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.flowOptions.Controls.Add(Me.lblNoOptions)
            Me.flowOptions.Location = New System.Drawing.Point(0, 24)
            Me.flowOptions.Name = ResourceStrings.GetOptionPanelName()
            Me.flowOptions.Size = New System.Drawing.Size(342, 50)
            Me.flowOptions.TabIndex = 4
            '
            'lblTitle
            '
            Me.lblTitle.AutoSize = True
            Me.lblTitle.Location = New System.Drawing.Point(3, 8)
            Me.lblTitle.Name = ResourceStrings.GetTitleLabelName()
            Me.lblTitle.Size = New System.Drawing.Size(35, 13)
            Me.lblTitle.TabIndex = 3
            Me.lblTitle.Text = ResourceStrings.GetTitleLabelName()
            '
            'lblNoOptions
            '
            Me.lblNoOptions.AutoSize = True
            Me.lblNoOptions.Location = New System.Drawing.Point(3, 0)
            Me.lblNoOptions.Name = ResourceStrings.GetNoOptionsLabelName()
            Me.lblNoOptions.Size = New System.Drawing.Size(57, 13)
            Me.lblNoOptions.TabIndex = 0
            Me.lblNoOptions.Text = ResourceStrings.GetNoOptionsText()
            Me.lblNoOptions.Visible = False
            '
            'OptionListPanel
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.flowOptions)
            Me.Controls.Add(Me.lblTitle)
            Me.DoubleBuffered = True
            Me.Name = ResourceStrings.GetOptionListName()
            Me.Size = New System.Drawing.Size(342, 74)
            Me.flowOptions.ResumeLayout(False)
            Me.flowOptions.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Private flowOptions As System.Windows.Forms.FlowLayoutPanel
        Private lblTitle As System.Windows.Forms.Label
        Private lblNoOptions As System.Windows.Forms.Label

    End Class
End Namespace
