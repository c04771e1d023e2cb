Namespace FolderPicker
    Partial Class RangeSelector
        Inherits System.Windows.Forms.UserControl

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer
        Private _Label As System.Windows.Forms.Label
        Private _ValuesPanel As System.Windows.Forms.FlowLayoutPanel

        Private Sub InitializeComponent()
            Me._Label = New System.Windows.Forms.Label()
            Me._ValuesPanel = New System.Windows.Forms.FlowLayoutPanel()
            Me.SuspendLayout()
            '
            '_lblLabel
            '
            Me._Label.AutoSize = True
            Me._Label.Location = New System.Drawing.Point(3, 0)
            Me._Label.Name = "_lblLabel"
            Me._Label.Size = New System.Drawing.Size(35, 13)
            Me._Label.TabIndex = 1
            Me._Label.Text = "_lblLabel"
            '
            '_pnlValues
            '
            Me._ValuesPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._ValuesPanel.Location = New System.Drawing.Point(0, 16)
            Me._ValuesPanel.Name = "_pnlValues"
            Me._ValuesPanel.Size = New System.Drawing.Size(346, 44)
            Me._ValuesPanel.TabIndex = 2

            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me._ValuesPanel)
            Me.Controls.Add(Me._Label)
            Me.DoubleBuffered = True
            Me.Name = ""
            Me.Size = New System.Drawing.Size(346, 60)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
