Namespace App.Views
Partial Class ItemListForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.itemPanel = New Global.Controls.ItemPanel
        Me.hoverLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'itemPanel
        '
        Me.itemPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.itemPanel.SetMarginLeft(0)
        Me.itemPanel.SetMarginTop(0)
        Me.itemPanel.SetMarginRight(0)
        Me.itemPanel.SetMarginBottom(0)
        Me.itemPanel.Location = New System.Drawing.Point(3, 20)
        Me.itemPanel.Name = ResourceText.ItemPanelName()
        Me.itemPanel.Size = New System.Drawing.Size(408, 281)
        Me.itemPanel.TabIndex = 0
        Me.itemPanel.SetItemSpacing(0)
        '
        'hoverLabel
        '
        Me.hoverLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.hoverLabel.AutoEllipsis = True
        Me.hoverLabel.Location = New System.Drawing.Point(3, 304)
        Me.hoverLabel.Name = ResourceText.HoverLabelName()
        Me.hoverLabel.Size = New System.Drawing.Size(407, 13)
        Me.hoverLabel.TabIndex = 1
        '
        'ItemListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(415, 325)
        Me.Controls.Add(Me.hoverLabel)
        Me.Controls.Add(Me.itemPanel)
        Me.Name = ResourceText.ItemListFormName()
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceText.ItemListFormTitle()
        Me.ResumeLayout(False)

    End Sub

    Private itemPanel As Global.Controls.ItemPanel
    Private hoverLabel As System.Windows.Forms.Label
End Class
End Namespace
