<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsPanel4
    Inherits ExpandablePanel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    Private Sub InitializeComponent()
        Dim key As Integer = 8
        Me.TopLinks = New LinkListPanel2()
        Me.BottomLinks = New LinkListPanel2()
        Me.MiddleLinks = New LinkListPanel2()
        Me.OptionCheckBox = New SettingCheckBox()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = [Module].Decode("", key)
        '
        'TopLinks
        '
        Me.TopLinks.BackColor = System.Drawing.Color.Transparent
        Me.TopLinks.ForeColor = System.Drawing.Color.FromArgb(221, 221, 221)
        Me.TopLinks.Location = New System.Drawing.Point(15, 56)
        Me.TopLinks.Name = [Module].Decode("", key)
        Me.TopLinks.Size = New System.Drawing.Size(508, 60)
        Me.TopLinks.TabIndex = 6
        Me.TopLinks.Source = Nothing
        '
        'BottomLinks
        '
        Me.BottomLinks.BackColor = System.Drawing.Color.Transparent
        Me.BottomLinks.ForeColor = System.Drawing.Color.FromArgb(221, 221, 221)
        Me.BottomLinks.Location = New System.Drawing.Point(15, 188)
        Me.BottomLinks.Name = [Module].Decode("", key)
        Me.BottomLinks.Size = New System.Drawing.Size(508, 60)
        Me.BottomLinks.TabIndex = 7
        Me.BottomLinks.Source = Nothing
        '
        'MiddleLinks
        '
        Me.MiddleLinks.BackColor = System.Drawing.Color.Transparent
        Me.MiddleLinks.ForeColor = System.Drawing.Color.FromArgb(221, 221, 221)
        Me.MiddleLinks.Location = New System.Drawing.Point(15, 122)
        Me.MiddleLinks.Name = [Module].Decode("", key)
        Me.MiddleLinks.Size = New System.Drawing.Size(508, 60)
        Me.MiddleLinks.TabIndex = 8
        Me.MiddleLinks.Source = Nothing
        '
        'OptionCheckBox
        '
        Me.OptionCheckBox.AutoSize = True
        Me.OptionCheckBox.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
        Me.OptionCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OptionCheckBox.IsLoading = False
        Me.OptionCheckBox.Location = New System.Drawing.Point(15, 30)
        Me.OptionCheckBox.Name = [Module].Decode("", key)
        Me.OptionCheckBox.Size = New System.Drawing.Size(121, 17)
        Me.OptionCheckBox.TabIndex = 9
        Me.OptionCheckBox.Text = [Module].Decode("", key)
        Me.OptionCheckBox.Setting = Nothing
        Me.OptionCheckBox.UseVisualStyleBackColor = True
        '
        'OptionsPanel4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        SetTitle([Module].Decode("", key))
        Me.Controls.Add(Me.TopLinks)
        Me.Controls.Add(Me.OptionCheckBox)
        Me.Controls.Add(Me.MiddleLinks)
        Me.Controls.Add(Me.BottomLinks)
        Me.Name = [Module].Decode("", key)
        Me.Size = New System.Drawing.Size(526, 259)
        Me.Controls.SetChildIndex(Me.BottomLinks, 0)
        Me.Controls.SetChildIndex(Me.MiddleLinks, 0)
        Me.Controls.SetChildIndex(Me.OptionCheckBox, 0)
        Me.Controls.SetChildIndex(Me.TopLinks, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private TopLinks As LinkListPanel2
    Private BottomLinks As LinkListPanel2
    Private MiddleLinks As LinkListPanel2
    Private OptionCheckBox As SettingCheckBox

End Class
