Partial Class ChoicePanelWithLabel
    Inherits ExpandablePanel

    'UserControl1 overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    Private Sub InitializeComponent()
        Me.button1 = New SettingCheckBox()
        Me.button2 = New SettingCheckBox()
        Me.button3 = New SettingCheckBox()
        Me.linkLabel1 = New IconLinkLabel()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(529, 18)
        Me._headerLabel.Text = "SMBLE"
        '
        'button1
        '
        Me.button1.AutoSize = True
        Me.button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button1.Location = New System.Drawing.Point(15, 29)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(121, 17)
        Me.button1.TabIndex = 1
        Me.button1.Text = "button1"
        Me.button1.Setting = Nothing
        Me.button1.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.AutoSize = True
        Me.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button2.Location = New System.Drawing.Point(15, 52)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(121, 17)
        Me.button2.TabIndex = 2
        Me.button2.Text = "button2"
        Me.button2.Setting = Nothing
        Me.button2.UseVisualStyleBackColor = True
        '
        'button3
        '
        Me.button3.AutoSize = True
        Me.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button3.Location = New System.Drawing.Point(300, 30)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(121, 17)
        Me.button3.TabIndex = 3
        Me.button3.Text = "button3"
        Me.button3.Setting = Nothing
        Me.button3.UseVisualStyleBackColor = True
        '
        'linkLabel1
        '
        Me.linkLabel1.AutoSize = True
        Me.linkLabel1.LinkColor = System.Drawing.Color.Yellow
        Me.linkLabel1.Location = New System.Drawing.Point(297, 56)
        Me.linkLabel1.Name = "linkLabel1"
        Me.linkLabel1.Size = New System.Drawing.Size(150, 13)
        Me.linkLabel1.TabIndex = 4
        Me.linkLabel1.TabStop = True
        Me.linkLabel1.Text = "Это ссылка для проверки"
        Me.linkLabel1.LinkAction = Nothing
        '
        'ContainerWith2Controls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.linkLabel1)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.button2)
        Me.Name = "ContainerWith2Controls"
        Me.Size = New System.Drawing.Size(527, 81)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.button2, 0)
        Me.Controls.SetChildIndex(Me.button1, 0)
        Me.Controls.SetChildIndex(Me.button3, 0)
        Me.Controls.SetChildIndex(Me.linkLabel1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private button1 As SettingCheckBox
    Private button2 As SettingCheckBox
    Private button3 As SettingCheckBox
    Private linkLabel1 As IconLinkLabel

End Class
