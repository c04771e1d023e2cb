Namespace BatchRunner
    Partial Public Class BatchRunControl
        Inherits Z.TaskPanel

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If (disposing AndAlso (Not (Me.components) Is Nothing)) Then
                Me.components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer
        Private Label1 As System.Windows.Forms.Label
        Private txtFilesGroups As Global.Controls.GroupFileList
        Private btnApplyGroups As DevExpress.XtraEditors.SimpleButton
        Private btnExit As DevExpress.XtraEditors.SimpleButton

        Private Sub InitializeComponent()
            Me.Label1 = New System.Windows.Forms.Label
            Me.txtFilesGroups = New Global.Controls.GroupFileList
            Me.btnApplyGroups = New DevExpress.XtraEditors.SimpleButton
            Me.btnExit = New DevExpress.XtraEditors.SimpleButton
            Me.SuspendLayout()
            '
            'TitleLabel
            '
            Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
            Me.TitleLabel.Size = New System.Drawing.Size(530, 18)
            Me.TitleLabel.Text = Z.ResourceText.PanelTitle()
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(15, 60)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(108, 13)
            Me.Label1.TabIndex = 43
            Me.Label1.Text = "List of group files:"
            '
            'txtFilesGroups
            '
            Me.txtFilesGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.txtFilesGroups.SetMarginLeft(0)
            Me.txtFilesGroups.SetMarginRight(0)
            Me.txtFilesGroups.SetMarginTop(0)
            Me.txtFilesGroups.SetMarginBottom(0)
            Me.txtFilesGroups.Location = New System.Drawing.Point(18, 82)
            Me.txtFilesGroups.Name = "txtFilesGroups"
            Me.txtFilesGroups.Size = New System.Drawing.Size(507, 312)
            Me.txtFilesGroups.TabIndex = 59
            Me.txtFilesGroups.SetSpacing(0)
            '
            'btnApplyGroups
            '
            Me.btnApplyGroups.Location = New System.Drawing.Point(20, 30)
            Me.btnApplyGroups.Name = "btnApplyGroups"
            Me.btnApplyGroups.Size = New System.Drawing.Size(120, 23)
            Me.btnApplyGroups.TabIndex = 62
            Me.btnApplyGroups.Text = "Confirm changes"
            AddHandler Me.btnApplyGroups.Click, AddressOf Me.btnApplyGroups_Click
            '
            'btnExit
            '
            Me.btnExit.Enabled = False
            Me.btnExit.Location = New System.Drawing.Point(146, 30)
            Me.btnExit.Name = "btnExit"
            Me.btnExit.Size = New System.Drawing.Size(120, 23)
            Me.btnExit.TabIndex = 63
            Me.btnExit.Text = "Exit"
            AddHandler Me.btnExit.Click, AddressOf Me.btnExit_Click
            '
            'oControlJunk
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.SetTitle(Me.TitleLabel.Text)
            Me.Controls.Add(Me.btnExit)
            Me.Controls.Add(Me.txtFilesGroups)
            Me.Controls.Add(Me.btnApplyGroups)
            Me.Controls.Add(Me.Label1)
            Me.Name = "oControlJunk"
            Me.Size = New System.Drawing.Size(528, 397)
            Me.Controls.SetChildIndex(Me.Label1, 0)
            Me.Controls.SetChildIndex(Me.btnApplyGroups, 0)
            Me.Controls.SetChildIndex(Me.txtFilesGroups, 0)
            Me.Controls.SetChildIndex(Me.TitleLabel, 0)
            Me.Controls.SetChildIndex(Me.btnExit, 0)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
