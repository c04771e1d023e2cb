Namespace App.Scanning

    Partial Public Class CheckListPanel
        Inherits System.Windows.Forms.UserControl

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer = Nothing

        Private Sub InitializeComponent()
            Me.flowLinks = New System.Windows.Forms.FlowLayoutPanel()
            Me.labelTitle = New System.Windows.Forms.Label()
            Me.labelEmpty = New System.Windows.Forms.Label()
            Me.flowLinks.SuspendLayout()
            Me.SuspendLayout()
            '
            'flowLinks
            '
            Me.flowLinks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.flowLinks.Controls.Add(Me.labelEmpty)
            Me.flowLinks.Location = New System.Drawing.Point(0, 24)
            Me.flowLinks.Name = ResourceText.cbp()
            Me.flowLinks.Size = New System.Drawing.Size(342, 50)
            Me.flowLinks.TabIndex = 4
            '
            'labelTitle
            '
            Me.labelTitle.AutoSize = True
            Me.labelTitle.Location = New System.Drawing.Point(3, 8)
            Me.labelTitle.Name = ResourceText.buz()
            Me.labelTitle.Size = New System.Drawing.Size(35, 13)
            Me.labelTitle.TabIndex = 3
            Me.labelTitle.Text = ResourceText.buz()
            '
            'labelEmpty
            '
            Me.labelEmpty.AutoSize = True
            Me.labelEmpty.Location = New System.Drawing.Point(3, 0)
            Me.labelEmpty.Name = ResourceText.cbq()
            Me.labelEmpty.Size = New System.Drawing.Size(57, 13)
            Me.labelEmpty.TabIndex = 0
            Me.labelEmpty.Text = ResourceText.cbr()
            Me.labelEmpty.Visible = False
            '
            'CheckListPanel
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.flowLinks)
            Me.Controls.Add(Me.labelTitle)
            Me.DoubleBuffered = True
            Me.Name = ResourceText.cbs()
            Me.Size = New System.Drawing.Size(342, 74)
            Me.flowLinks.ResumeLayout(False)
            Me.flowLinks.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Private flowLinks As System.Windows.Forms.FlowLayoutPanel
        Private labelTitle As System.Windows.Forms.Label
        Private labelEmpty As System.Windows.Forms.Label

    End Class

End Namespace
