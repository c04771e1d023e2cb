Partial Class NotesPanel
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me.lblMinimize = New System.Windows.Forms.Label()
        Me.tbClose = New System.Windows.Forms.Label()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.Label()
        Me.lblLink = New System.Windows.Forms.LinkLabel()
        Me.lblMenu = New System.Windows.Forms.Label()
        Me.SuspendLayout()

        'Label
        Me._headerLabel.BackColor = Color.FromArgb(48, 60, 84)
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me._headerLabel.Size = New System.Drawing.Size(305, 20)

        'LblMinimize
        Me.lblMinimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinimize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMinimize.Location = New System.Drawing.Point(252, 0)
        Me.lblMinimize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMinimize.Name = ""
        Me.lblMinimize.Size = New System.Drawing.Size(16, 18)
        Me.lblMinimize.TabIndex = 6
        AddHandler Me.lblMinimize.MouseDown, AddressOf Me.lblMinimizePressed

        'tbClose
        Me.tbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbClose.Location = New System.Drawing.Point(266, 0)
        Me.tbClose.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.tbClose.Name = ""
        Me.tbClose.Size = New System.Drawing.Size(16, 18)
        Me.tbClose.TabIndex = 8
        AddHandler Me.tbClose.MouseDown, AddressOf Me.tbClosePressed

        'lblClose
        Me.lblClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Location = New System.Drawing.Point(279, 0)
        Me.lblClose.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblClose.Name = ""
        Me.lblClose.Size = New System.Drawing.Size(24, 18)
        Me.lblClose.TabIndex = 9
        AddHandler Me.lblClose.MouseDown, AddressOf Me.lblClosePressed

        'txtText
        Me.txtText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.txtText.Location = New System.Drawing.Point(-1, 35)
        Me.txtText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtText.Name = ""
        Me.txtText.Size = New System.Drawing.Size(306, 75)
        Me.txtText.TabIndex = 10
        Me.txtText.Text = ""
        Me.txtText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        AddHandler Me.txtText.Paint, AddressOf Me.TextPaint

        'lblLink
        Me.lblLink.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLink.AutoEllipsis = True
        Me.lblLink.Location = New System.Drawing.Point(4, 110)
        Me.lblLink.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLink.Name = ""
        Me.lblLink.Size = New System.Drawing.Size(295, 23)
        Me.lblLink.TabIndex = 11
        Me.lblLink.TabStop = True
        Me.lblLink.Text = ""
        Me.lblLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        AddHandler Me.lblLink.LinkClicked, AddressOf Me.Select_LinkClicked

        'lblMenu
        Me.lblMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMenu.Location = New System.Drawing.Point(4, -1)
        Me.lblMenu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMenu.Name = ""
        Me.lblMenu.Size = New System.Drawing.Size(24, 18)
        Me.lblMenu.TabIndex = 12

        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.SetHeaderHeight(20)
        Me.Controls.Add(Me.lblMenu)
        Me.Controls.Add(Me.lblLink)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lblClose)
        Me.Controls.Add(Me.tbClose)
        Me.Controls.Add(Me.lblMinimize)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(303, 133)
        AddHandler Me.Load, AddressOf Me.NotesPanel_Load
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.lblMinimize, 0)
        Me.Controls.SetChildIndex(Me.tbClose, 0)
        Me.Controls.SetChildIndex(Me.lblClose, 0)
        Me.Controls.SetChildIndex(Me.txtText, 0)
        Me.Controls.SetChildIndex(Me.lblLink, 0)
        Me.Controls.SetChildIndex(Me.lblMenu, 0)
        Me.ResumeLayout(False)

    End Sub

    Private lblMinimize As Label
    Private tbClose As Label
    Private lblClose As Label
    Private txtText As Label
    Private lblLink As LinkLabel
    Private lblMenu As Label

End Class
