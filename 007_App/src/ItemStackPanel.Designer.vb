Partial Class ItemStackPanel
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me._title = New System.Windows.Forms.Label()
        Me._statusLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_title
        '
        Me._title.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me._title.BackColor = System.Drawing.Color.White
        Me._title.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._title.ForeColor = System.Drawing.Color.Black
        Me._title.Location = New System.Drawing.Point(0, 0)
        Me._title.Name = ""
        Me._title.Size = New System.Drawing.Size(350, 15)
        Me._title.TabIndex = 0
        Me._title.Text = ""
        Me._title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_statusLabel
        '
        Me._statusLabel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me._statusLabel.AutoSize = True
        Me._statusLabel.Location = New System.Drawing.Point(316, 217)
        Me._statusLabel.Name = ""
        Me._statusLabel.Size = New System.Drawing.Size(35, 13)
        Me._statusLabel.TabIndex = 2
        Me._statusLabel.Text = ""
        Me._statusLabel.Visible = False
        '
        'ItemStackPanel
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me._statusLabel)
        Me.Controls.Add(Me._title)
        Me.DoubleBuffered = True
        Me.Name = ""
        Me.Size = New System.Drawing.Size(351, 230)
        AddHandler Me.Resize, AddressOf Me.ItemStackPanel_Resize
        AddHandler Me.Paint, AddressOf Me.ItemStackPanel_Paint
        AddHandler Me.SizeChanged, AddressOf Me.ItemStackPanel_SizeChanged
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private _title As System.Windows.Forms.Label
    Private _statusLabel As System.Windows.Forms.Label

End Class
