Imports Base
Imports Localization

Namespace Dialogs2

    Partial Class EntryDialog
        Inherits BaseForm

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Private Sub InitializeComponent()
            Me.nameLabel = New System.Windows.Forms.Label
            Me.hintLabel = New System.Windows.Forms.Label
            Me.linkLabel = New System.Windows.Forms.LinkLabel
            Me.okButton = New DevExpress.XtraEditors.SimpleButton
            Me.cancelSimpleButton = New DevExpress.XtraEditors.SimpleButton
            Me.nameEdit = New DevExpress.XtraEditors.TextEdit
            Me.notesEdit = New DevExpress.XtraEditors.MemoEdit
            CType(Me.nameEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.notesEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'nameLabel
            '
            Me.nameLabel.Location = New System.Drawing.Point(20, 9)
            Me.nameLabel.Name = ResourceText.NameLabelName()
            Me.nameLabel.Size = New System.Drawing.Size(124, 13)
            Me.nameLabel.TabIndex = 1
            Me.nameLabel.Text = ResourceText.NameLabelText()
            '
            'hintLabel
            '
            Me.hintLabel.Location = New System.Drawing.Point(20, 59)
            Me.hintLabel.Name = ResourceText.HintLabelName()
            Me.hintLabel.Size = New System.Drawing.Size(275, 13)
            Me.hintLabel.TabIndex = 3
            Me.hintLabel.Text = ResourceText.HintLabelText()
            '
            'linkLabel
            '
            ' Its caption is hidden (blank): sized to fit, it would be 0 wide, and Mono then draws none of the dialog.
            Me.linkLabel.AutoSize = False
            Me.linkLabel.Location = New System.Drawing.Point(156, 149)
            Me.linkLabel.Name = ResourceText.LinkLabelName()
            Me.linkLabel.Size = New System.Drawing.Size(113, 13)
            Me.linkLabel.TabIndex = 6
            Me.linkLabel.TabStop = True
            Me.linkLabel.Text = ResourceText.LinkLabelText()
            AddHandler Me.linkLabel.LinkClicked, AddressOf Me.linkLabel_LinkClicked
            '
            'okButton
            '
            Me.okButton.Location = New System.Drawing.Point(337, 143)
            Me.okButton.Name = ResourceText.OkButtonName()
            Me.okButton.Size = New System.Drawing.Size(75, 23)
            Me.okButton.TabIndex = 9
            Me.okButton.Text = ResourceText.FixButtonText()
            AddHandler Me.okButton.Click, AddressOf Me.okButton_Click
            '
            'cancelSimpleButton
            '
            Me.cancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.cancelSimpleButton.Location = New System.Drawing.Point(431, 143)
            Me.cancelSimpleButton.Name = ResourceText.CancelButtonName()
            Me.cancelSimpleButton.Size = New System.Drawing.Size(75, 23)
            Me.cancelSimpleButton.TabIndex = 10
            Me.cancelSimpleButton.Text = ResourceText.CancelButtonText()
            AddHandler Me.cancelSimpleButton.Click, AddressOf Me.cancelSimpleButton_Click
            '
            'nameEdit
            '
            Me.nameEdit.Location = New System.Drawing.Point(12, 25)
            Me.nameEdit.Name = ResourceText.NameEditName()
            Me.nameEdit.Size = New System.Drawing.Size(494, 20)
            Me.nameEdit.TabIndex = 11
            '
            'notesEdit
            '
            Me.notesEdit.Location = New System.Drawing.Point(12, 74)
            Me.notesEdit.Name = ResourceText.NotesEditName()
            Me.notesEdit.Size = New System.Drawing.Size(494, 64)
            Me.notesEdit.TabIndex = 12
            '
            'EntryDialog
            '
            Me.AcceptButton = Me.okButton
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.CancelButton = Me.cancelSimpleButton
            Me.ClientSize = New System.Drawing.Size(518, 177)
            Me.Controls.Add(Me.notesEdit)
            Me.Controls.Add(Me.nameEdit)
            Me.Controls.Add(Me.cancelSimpleButton)
            Me.Controls.Add(Me.okButton)
            Me.Controls.Add(Me.nameLabel)
            Me.Controls.Add(Me.hintLabel)
            Me.Controls.Add(Me.linkLabel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = ResourceText.EntryDialogName()
            Me.ShowInTaskbar = False
            Me.Text = ResourceText.EntryDialogTitle()
            CType(Me.nameEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.notesEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Private nameLabel As System.Windows.Forms.Label
        Private hintLabel As System.Windows.Forms.Label
        Private linkLabel As System.Windows.Forms.LinkLabel
        Private okButton As DevExpress.XtraEditors.SimpleButton
        Private cancelSimpleButton As DevExpress.XtraEditors.SimpleButton
        Private nameEdit As DevExpress.XtraEditors.TextEdit
        Private notesEdit As DevExpress.XtraEditors.MemoEdit
    End Class

End Namespace
