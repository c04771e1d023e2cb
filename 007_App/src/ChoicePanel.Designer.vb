Partial Class ChoicePanel
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not (components) Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.CSharpEditor1 = New SettingCheckBox
        Me.HTMLView1 = New SettingCheckBox
        Me.ShellEdit1 = New SettingCheckBox
        Me.RegEdit1 = New SettingCheckBox
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = "This group will be hidden"
        '
        'CSharpEditor1
        '
        Me.CSharpEditor1.AutoSize = True
        Me.CSharpEditor1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CSharpEditor1.Location = New System.Drawing.Point(15, 30)
        Me.CSharpEditor1.Name = "CSharpEditor1"
        Me.CSharpEditor1.Size = New System.Drawing.Size(121, 17)
        Me.CSharpEditor1.TabIndex = 1
        Me.CSharpEditor1.Text = "C# Editor"
        Me.CSharpEditor1.Setting = Nothing
        Me.CSharpEditor1.UseVisualStyleBackColor = True
        '
        'HTMLView1
        '
        Me.HTMLView1.AutoSize = True
        Me.HTMLView1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HTMLView1.Location = New System.Drawing.Point(15, 53)
        Me.HTMLView1.Name = "HTMLView1"
        Me.HTMLView1.Size = New System.Drawing.Size(121, 17)
        Me.HTMLView1.TabIndex = 2
        Me.HTMLView1.Text = "HTML View"
        Me.HTMLView1.Setting = Nothing
        Me.HTMLView1.UseVisualStyleBackColor = True
        '
        'ShellEdit1
        '
        Me.ShellEdit1.AutoSize = True
        Me.ShellEdit1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShellEdit1.Location = New System.Drawing.Point(300, 30)
        Me.ShellEdit1.Name = "ShellEdit1"
        Me.ShellEdit1.Size = New System.Drawing.Size(121, 17)
        Me.ShellEdit1.TabIndex = 3
        Me.ShellEdit1.Text = "Shell Edit"
        Me.ShellEdit1.Setting = Nothing
        Me.ShellEdit1.UseVisualStyleBackColor = True
        '
        'RegEdit1
        '
        Me.RegEdit1.AutoSize = True
        Me.RegEdit1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegEdit1.Location = New System.Drawing.Point(300, 53)
        Me.RegEdit1.Name = "RegEdit1"
        Me.RegEdit1.Size = New System.Drawing.Size(121, 17)
        Me.RegEdit1.TabIndex = 4
        Me.RegEdit1.Text = "Reg Edit"
        Me.RegEdit1.Setting = Nothing
        Me.RegEdit1.UseVisualStyleBackColor = True
        '
        'ChoicePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("en-US")
        Me.Controls.Add(Me.CSharpEditor1)
        Me.Controls.Add(Me.ShellEdit1)
        Me.Controls.Add(Me.RegEdit1)
        Me.Controls.Add(Me.HTMLView1)
        Me.Name = "TweaksGroup"
        Me.Size = New System.Drawing.Size(526, 92)
        Me.Controls.SetChildIndex(Me.HTMLView1, 0)
        Me.Controls.SetChildIndex(Me.RegEdit1, 0)
        Me.Controls.SetChildIndex(Me.ShellEdit1, 0)
        Me.Controls.SetChildIndex(Me.CSharpEditor1, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer = Nothing
    Private CSharpEditor1 As SettingCheckBox
    Private HTMLView1 As SettingCheckBox
    Private ShellEdit1 As SettingCheckBox
    Private RegEdit1 As SettingCheckBox

End Class
