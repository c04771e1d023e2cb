Namespace FolderPicker
    Partial Class ChoiceListPanel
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
        Private _ValuesPanel As System.Windows.Forms.FlowLayoutPanel
        Private _Label As System.Windows.Forms.Label
        Private _UnselectAllItem As System.Windows.Forms.Label

        Private Sub InitializeComponent()
            Me._ValuesPanel = New System.Windows.Forms.FlowLayoutPanel()
            Me._Label = New System.Windows.Forms.Label()
            Me._UnselectAllItem = New System.Windows.Forms.Label()
            Me._ValuesPanel.SuspendLayout()
            Me.SuspendLayout()
            '
            '_pnlValues
            '
            Me._ValuesPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._ValuesPanel.Controls.Add(_UnselectAllItem)
            Me._ValuesPanel.Location = New System.Drawing.Point(0, 24)
            Me._ValuesPanel.Name = "_pnlValues"
            Me._ValuesPanel.Size = New System.Drawing.Size(342, 50)
            Me._ValuesPanel.TabIndex = 4
            '
            '_lblLabel
            '
            Me._Label.AutoSize = True
            Me._Label.Location = New System.Drawing.Point(3, 8)
            Me._Label.Name = "_lblLabel"
            Me._Label.Size = New System.Drawing.Size(35, 13)
            Me._Label.TabIndex = 3
            Me._Label.Text = "_lblLabel"
            '
            'lbl
            '
            Me._UnselectAllItem.AutoSize = True
            Me._UnselectAllItem.Location = New System.Drawing.Point(3, 0)
            Me._UnselectAllItem.Name = "lbl"
            Me._UnselectAllItem.Size = New System.Drawing.Size(57, 13)
            Me._UnselectAllItem.TabIndex = 0
            Me._UnselectAllItem.Text = "(не выбраны)"
            Me._UnselectAllItem.Visible = False

            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me._ValuesPanel)
            Me.Controls.Add(Me._Label)
            Me.DoubleBuffered = True
            Me.Name = "_ucValueEnumSelector"
            Me.Size = New System.Drawing.Size(342, 74)

            Me._ValuesPanel.ResumeLayout(False)
            Me._ValuesPanel.PerformLayout()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
