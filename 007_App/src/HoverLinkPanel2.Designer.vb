Partial Class HoverLinkPanel2
    Inherits UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    Private _linkLabel3 As System.Windows.Forms.LinkLabel
    Private _linkLabel4 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me._linkLabel3 = New System.Windows.Forms.LinkLabel()
        Me._linkLabel4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_linkLabel3
        '
        Me._linkLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._linkLabel3.BackColor = System.Drawing.Color.Transparent
        Me._linkLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me._linkLabel3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me._linkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._linkLabel3.Location = New System.Drawing.Point(43, 6)
        Me._linkLabel3.Name = "_linkLabel3"
        Me._linkLabel3.Size = New System.Drawing.Size(228, 23)
        Me._linkLabel3.TabIndex = 0
        Me._linkLabel3.TabStop = True
        Me._linkLabel3.Text = "Some list level"
        AddHandler Me._linkLabel3.MouseLeave, AddressOf Me.SimplePanel_MouseLeave
        AddHandler Me._linkLabel3.Click, AddressOf Me.HighlightPanel_Click
        AddHandler Me._linkLabel3.MouseEnter, AddressOf Me.SimplePanel_MouseEnter
        '
        '_linkLabel4
        '
        Me._linkLabel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._linkLabel4.BackColor = System.Drawing.Color.Transparent
        Me._linkLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me._linkLabel4.Location = New System.Drawing.Point(47, 29)
        Me._linkLabel4.Name = "_linkLabel4"
        Me._linkLabel4.Size = New System.Drawing.Size(223, 38)
        Me._linkLabel4.TabIndex = 1
        Me._linkLabel4.Text = "info"
        AddHandler Me._linkLabel4.MouseLeave, AddressOf Me.SimplePanel_MouseLeave
        AddHandler Me._linkLabel4.Click, AddressOf Me.HighlightPanel_Click
        AddHandler Me._linkLabel4.MouseEnter, AddressOf Me.SimplePanel_MouseEnter
        '
        'HoverLinkPanel2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me._linkLabel4)
        Me.Controls.Add(Me._linkLabel3)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "SimpleLinkButton"
        Me.Size = New System.Drawing.Size(273, 72)
        AddHandler Me.MouseLeave, AddressOf Me.SimplePanel_MouseLeave
        AddHandler Me.Paint, AddressOf Me.SimplePanel_Paint
        AddHandler Me.Click, AddressOf Me.HighlightPanel_Click
        AddHandler Me.MouseEnter, AddressOf Me.SimplePanel_MouseEnter
        Me.ResumeLayout(False)

    End Sub

End Class
