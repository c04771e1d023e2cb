Partial Class ExpandablePanel

    ''' <summary> 
    ''' Required designer variable.
    ''' </summary> 
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary> 
    ''' Clean up any resources being used.
    ''' </summary> 
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param> 
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing) Then
            If (Me.components IsNot Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "holding of components" 
    Protected _headerLabel As System.Windows.Forms.Label
#End Region

    Private Sub InitializeComponent()
        Me._headerLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel.BackColor = System.Drawing.Color.Transparent
        Me._headerLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me._headerLabel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me._headerLabel.Location = New System.Drawing.Point(2, -2)
        Me._headerLabel.Name = "m_titleLabel"
        Me._headerLabel.Size = New System.Drawing.Size(521, 18)
        Me._headerLabel.TabIndex = 5
        Me._headerLabel.Text = "m_titleLabel"
        Me._headerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        AddHandler Me._headerLabel.MouseLeave, AddressOf Me.OnHeaderMouseLeave
        AddHandler Me._headerLabel.MouseDown, AddressOf Me.OnHeaderMouseDown
        AddHandler Me._headerLabel.MouseEnter, AddressOf Me.OnHeaderMouseEnter
        AddHandler Me._headerLabel.Paint, AddressOf Me.OnHeaderPaint
        '
        'ExpandablePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me._headerLabel)
        Me.DoubleBuffered = True
        Me.Name = "DockPanel"
        Me.Size = New System.Drawing.Size(528, 122)
        AddHandler Me.Paint, AddressOf Me.OnPanelPaint
        AddHandler Me.SizeChanged, AddressOf Me.OnPanelSizeChanged
        Me.ResumeLayout(False)

    End Sub

End Class
