Partial Public Class MenuForm
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing = True AndAlso components Is Nothing = False Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.pnlStart = New HoverLinkPanel2()
        Me.pnlShortcut = New HoverLinkPanel2()
        Me.pnlTemp = New HoverLinkPanel2()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = "Home"
        '
        'button3
        '
        Me.pnlStart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlStart.SetBorderColor(System.Drawing.Color.Black)
        Me.pnlStart.SetTitle("Startup Files")
        Me.pnlStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlStart.SetDescription("Click here to remove individual registry groups.")
        Me.pnlStart.SetOverlayImage(Nothing)
        Me.pnlStart.SetHighlighted(False)
        Me.pnlStart.Location = New System.Drawing.Point(14, 30)
        Me.pnlStart.SetClickAction(Nothing)
        Me.pnlStart.Name = "button3"
        Me.pnlStart.Size = New System.Drawing.Size(246, 74)
        Me.pnlStart.TabIndex = 6
        '
        'button4
        '
        Me.pnlShortcut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlShortcut.SetBorderColor(System.Drawing.Color.Black)
        Me.pnlShortcut.SetTitle("Shortcuts")
        Me.pnlShortcut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlShortcut.SetDescription("Click here to remove individual registry groups.")
        Me.pnlShortcut.SetOverlayImage(Nothing)
        Me.pnlShortcut.SetHighlighted(False)
        Me.pnlShortcut.Location = New System.Drawing.Point(266, 30)
        Me.pnlShortcut.SetClickAction(Nothing)
        Me.pnlShortcut.Name = "button4"
        Me.pnlShortcut.Size = New System.Drawing.Size(246, 74)
        Me.pnlShortcut.TabIndex = 7
        '
        'button5
        '
        Me.pnlTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTemp.SetBorderColor(System.Drawing.Color.Black)
        Me.pnlTemp.SetTitle("Temporary Files")
        Me.pnlTemp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlTemp.SetDescription("Click here to remove individual registry groups.")
        Me.pnlTemp.SetOverlayImage(Nothing)
        Me.pnlTemp.SetHighlighted(False)
        Me.pnlTemp.Location = New System.Drawing.Point(14, 118)
        Me.pnlTemp.SetClickAction(Nothing)
        Me.pnlTemp.Name = "button5"
        Me.pnlTemp.Size = New System.Drawing.Size(246, 74)
        Me.pnlTemp.TabIndex = 8
        '
        'MenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("Cleaner: System")
        Me.Controls.Add(Me.pnlTemp)
        Me.Controls.Add(Me.pnlShortcut)
        Me.Controls.Add(Me.pnlStart)
        Me.Name = "System"
        Me.Size = New System.Drawing.Size(526, 216)
        Me.Controls.SetChildIndex(Me.pnlStart, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.pnlShortcut, 0)
        Me.Controls.SetChildIndex(Me.pnlTemp, 0)
        Me.ResumeLayout(False)
    End Sub
    Private components As System.ComponentModel.IContainer = Nothing

    Private pnlTemp As HoverLinkPanel2
    Private pnlShortcut As HoverLinkPanel2
    Private pnlStart As HoverLinkPanel2
End Class
