Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer = Nothing

    Private restoreChatTabsForm As ProcessTreeForm

    'Dispose override
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()

        Me.restoreChatTabsForm = New ProcessTreeForm
        Me.SuspendLayout()
        '
        'restoreChatTabsForm
        '
        Me.restoreChatTabsForm.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.restoreChatTabsForm.SetSizeLocked(False)
        Me.restoreChatTabsForm.BackColor = System.Drawing.SystemColors.Control
        Me.restoreChatTabsForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.restoreChatTabsForm.SetBackColor(System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(131, Byte), Integer)))
        Me.restoreChatTabsForm.SetHeaderHeight(18)
        CType(Me.restoreChatTabsForm, ExpandablePanel).SetHoverBackColor(System.Drawing.Color.LightSteelBlue)
        Me.restoreChatTabsForm.SetTitle("NorlaRia - ")
        Me.restoreChatTabsForm.SetForeColor(System.Drawing.Color.White)
        Me.restoreChatTabsForm.IsBusy = False
        Me.restoreChatTabsForm.SetExpanded(False)
        Me.restoreChatTabsForm.Location = New System.Drawing.Point(-2, -1)
        Me.restoreChatTabsForm.Name = "restoreChatTabsForm"
        CType(Me.restoreChatTabsForm, ExpandablePanel).SetAnimationFactor(0.3)
        Me.restoreChatTabsForm.Size = New System.Drawing.Size(909, 699)
        Me.restoreChatTabsForm.SetFrameDelay(15)
        Me.restoreChatTabsForm.TabIndex = 0
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(909, 696)
        Me.Controls.Add(Me.restoreChatTabsForm)
        Me.Name = "RestoreChatForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NorlaRia - Smash"
        Me.ResumeLayout(False)

    End Sub
End Class
