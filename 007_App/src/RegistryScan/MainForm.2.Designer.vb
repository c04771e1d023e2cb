Namespace RegistryScan
Partial Class MainForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.fixLink = New LinkLabelEx()
        Me.removeLink = New LinkLabelEx()
        Me.hintLabel = New System.Windows.Forms.Label()
        Me.resultsList = New ResultList()
        Me.SuspendLayout()
        '
        'headerLabel
        '
        Me.headerLabel.Location = New System.Drawing.Point(0, 0)
        Me.headerLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.headerLabel.Size = New System.Drawing.Size(398, 18)
        Me.headerLabel.Text = Strings2.HeaderText()
        '
        'fixLink
        '
        Me.fixLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fixLink.BackColor = System.Drawing.Color.Transparent
        Me.fixLink.Enabled = False
        Me.fixLink.SetImage(Nothing)
        Me.fixLink.LinkColor = System.Drawing.Color.Yellow
        Me.fixLink.Location = New System.Drawing.Point(118, 30)
        Me.fixLink.Name = Strings2.FixLinkName()
        Me.fixLink.Size = New System.Drawing.Size(142, 13)
        Me.fixLink.TabIndex = 58
        Me.fixLink.TabStop = True
        Me.fixLink.Text = Strings2.FixLinkText()
        Me.fixLink.SetHoverImage(Nothing)
        AddHandler Me.fixLink.LinkClicked, AddressOf Me.fixLink_LinkClicked
        '
        'removeLink
        '
        Me.removeLink.AutoSize = True
        Me.removeLink.BackColor = System.Drawing.Color.Transparent
        Me.removeLink.SetImage(Nothing)
        Me.removeLink.LinkColor = System.Drawing.Color.Yellow
        Me.removeLink.Location = New System.Drawing.Point(15, 30)
        Me.removeLink.Name = Strings2.RemoveLinkName()
        Me.removeLink.Size = New System.Drawing.Size(57, 13)
        Me.removeLink.TabIndex = 50
        Me.removeLink.TabStop = True
        Me.removeLink.Text = Strings2.RemoveLinkText()
        Me.removeLink.SetHoverImage(Nothing)
        AddHandler Me.removeLink.LinkClicked, AddressOf Me.removeLink_LinkClicked
        '
        'hintLabel
        '
        Me.hintLabel.AutoSize = True
        Me.hintLabel.Location = New System.Drawing.Point(15, 53)
        Me.hintLabel.Name = Strings2.HintLabelName()
        Me.hintLabel.Size = New System.Drawing.Size(108, 13)
        Me.hintLabel.TabIndex = 43
        Me.hintLabel.Text = Strings2.HintText()
        '
        'resultsList
        '
        Me.resultsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.resultsList.SetScrollOffset(0)
        Me.resultsList.SetFoundCount(0)
        Me.resultsList.SetSelectedCount(0)
        Me.resultsList.SetCheckedCount(0)
        Me.resultsList.Location = New System.Drawing.Point(18, 69)
        Me.resultsList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.resultsList.Name = Strings2.ResultListName()
        Me.resultsList.Size = New System.Drawing.Size(506, 324)
        Me.resultsList.TabIndex = 59
        Me.resultsList.SetItemSpacing(0)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Strings2.HeaderText())
        Me.Controls.Add(Me.removeLink)
        Me.Controls.Add(Me.resultsList)
        Me.Controls.Add(Me.hintLabel)
        Me.Controls.Add(Me.fixLink)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = Strings2.MainFormName()
        Me.Size = New System.Drawing.Size(528, 397)
        Me.Controls.SetChildIndex(Me.fixLink, 0)
        Me.Controls.SetChildIndex(Me.hintLabel, 0)
        Me.Controls.SetChildIndex(Me.resultsList, 0)
        Me.Controls.SetChildIndex(Me.removeLink, 0)
        Me.Controls.SetChildIndex(Me.headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private fixLink As LinkLabelEx
    Private removeLink As LinkLabelEx
    Private hintLabel As System.Windows.Forms.Label
    Private resultsList As ResultList
End Class
End Namespace
