Partial Class ConfigPanel
    Inherits ItemPanelBase(Of ItemInfo)

    ''' <summary>
    ''' Used to release any external resources.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Method for designer support - do not pass with code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.pagingControl = New PagingControl()
        Me.statusLink = New IconLinkLabel()
        Me.leftLink = New IconLinkLabel()
        Me.radar = New RadarControl()
        Me.helpLink = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = ""
        '
        'pagingControl
        '
        Me.pagingControl.BottomPadding = 0
        Me.pagingControl.PageIndex = 0
        Me.pagingControl.ItemSpacing = 15
        Me.pagingControl.LeftPadding = 30
        Me.pagingControl.Location = New System.Drawing.Point(0, 53)
        Me.pagingControl.Name = ""
        Me.pagingControl.Size = New System.Drawing.Size(522, 341)
        Me.pagingControl.TabIndex = 6
        Me.pagingControl.TopPadding = 0
        '
        'statusLink
        '
        Me.statusLink.BackColor = System.Drawing.Color.Transparent
        Me.statusLink.Enabled = False
        Me.statusLink.LinkColor = System.Drawing.Color.Yellow
        Me.statusLink.Location = New System.Drawing.Point(211, 28)
        Me.statusLink.Name = ""
        Me.statusLink.Size = New System.Drawing.Size(210, 13)
        Me.statusLink.TabIndex = 27
        Me.statusLink.TabStop = True
        Me.statusLink.Text = ""
        Me.statusLink.LinkAction = Nothing
        '
        'leftLink
        '
        Me.leftLink.AutoSize = True
        Me.leftLink.BackColor = System.Drawing.Color.Transparent
        Me.leftLink.LinkColor = System.Drawing.Color.Yellow
        Me.leftLink.Location = New System.Drawing.Point(15, 28)
        Me.leftLink.Name = ""
        Me.leftLink.Size = New System.Drawing.Size(57, 13)
        Me.leftLink.TabIndex = 26
        Me.leftLink.TabStop = True
        Me.leftLink.Text = ""
        Me.leftLink.LinkAction = Nothing
        '
        'radar
        '
        Me.radar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.radar.BackColor = System.Drawing.Color.Transparent
        Me.radar.SetRunning = False
        Me.radar.Location = New System.Drawing.Point(442, 20)
        Me.radar.Name = ""
        Me.radar.Size = New System.Drawing.Size(80, 80)
        Me.radar.TabIndex = 28
        '
        'helpLink
        '
        Me.helpLink.AutoSize = True
        Me.helpLink.Location = New System.Drawing.Point(99, 28)
        Me.helpLink.Name = ""
        Me.helpLink.Size = New System.Drawing.Size(43, 13)
        Me.helpLink.TabIndex = 29
        Me.helpLink.TabStop = True
        Me.helpLink.Text = ""
        '
        'ConfigPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.helpLink)
        Me.Controls.Add(Me.radar)
        Me.Controls.Add(Me.statusLink)
        Me.Controls.Add(Me.leftLink)
        Me.Controls.Add(Me.pagingControl)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(526, 397)
        Me.Controls.SetChildIndex(Me.pagingControl, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.leftLink, 0)
        Me.Controls.SetChildIndex(Me.statusLink, 0)
        Me.Controls.SetChildIndex(Me.radar, 0)
        Me.Controls.SetChildIndex(Me.helpLink, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private pagingControl As PagingControl
    Private statusLink As IconLinkLabel
    Private leftLink As IconLinkLabel
    Private radar As RadarControl
    Private helpLink As System.Windows.Forms.LinkLabel
End Class
