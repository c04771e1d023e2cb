Namespace App.Settings
Partial Class ItemLinkPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        flowLinks = New System.Windows.Forms.FlowLayoutPanel
        lblName = New System.Windows.Forms.Label
        lblEmpty = New System.Windows.Forms.Label
        flowLinks.SuspendLayout()
        Me.SuspendLayout()
        '
        'flowLinks
        '
        Me.flowLinks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flowLinks.Controls.Add(Me.lblEmpty)
        Me.flowLinks.Location = New System.Drawing.Point(0, 24)
        Me.flowLinks.Name = Literals.LinksFlowName()
        Me.flowLinks.Size = New System.Drawing.Size(342, 50)
        Me.flowLinks.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(3, 8)
        Me.lblName.Name = Literals.DefaultLabelName()
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = Literals.DefaultLabelName()
        '
        'lblEmpty
        '
        Me.lblEmpty.AutoSize = True
        Me.lblEmpty.Location = New System.Drawing.Point(3, 0)
        Me.lblEmpty.Name = Literals.EmptyLabelName()
        Me.lblEmpty.Size = New System.Drawing.Size(57, 13)
        Me.lblEmpty.TabIndex = 0
        Me.lblEmpty.Text = Literals.EmptyLabelText()
        Me.lblEmpty.Visible = False
        '
        'ItemLinkPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flowLinks)
        Me.Controls.Add(Me.lblName)
        Me.DoubleBuffered = True
        Me.Name = Literals.LinkPanelName()
        Me.Size = New System.Drawing.Size(342, 74)
        Me.flowLinks.ResumeLayout(False)
        Me.flowLinks.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private flowLinks As System.Windows.Forms.FlowLayoutPanel
    Private lblName As System.Windows.Forms.Label
    Private lblEmpty As System.Windows.Forms.Label
End Class
End Namespace
