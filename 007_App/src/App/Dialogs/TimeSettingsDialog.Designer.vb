Namespace App.Dialogs
Partial Class TimeSettingsDialog
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.timeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.timeLabel = New DevExpress.XtraEditors.LabelControl
        Me.closeButton = New DevExpress.XtraEditors.SimpleButton
        Me.choiceSeven = New Global.Controls.ItemCheckBox
        Me.choiceSix = New Global.Controls.ItemCheckBox
        Me.choiceFive = New Global.Controls.ItemCheckBox
        Me.choiceFour = New Global.Controls.ItemCheckBox
        Me.choiceThree = New Global.Controls.ItemCheckBox
        Me.choiceTwo = New Global.Controls.ItemCheckBox
        Me.choiceOne = New Global.Controls.ItemCheckBox
        Me.titleLabel = New DevExpress.XtraEditors.LabelControl
        CType(Me.timeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceSeven.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceSix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceFive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceFour.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceThree.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceTwo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.choiceOne.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'timeEdit
        '
        Me.timeEdit.EditValue = New Date(2008, 5, 23, 0, 0, 0, 0)
        Me.timeEdit.Location = New System.Drawing.Point(83, 34)
        Me.timeEdit.Name = ResourceText.TimeEditName()
        Me.timeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.timeEdit.Size = New System.Drawing.Size(100, 20)
        Me.timeEdit.TabIndex = 11
        '
        'timeLabel
        '
        Me.timeLabel.Location = New System.Drawing.Point(12, 37)
        Me.timeLabel.Name = ResourceText.TimeLabelName()
        Me.timeLabel.Size = New System.Drawing.Size(51, 13)
        Me.timeLabel.TabIndex = 10
        Me.timeLabel.Text = ResourceText.TimeLabelText()
        '
        'closeButton
        '
        Me.closeButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeButton.Location = New System.Drawing.Point(321, 99)
        Me.closeButton.Name = ResourceText.CloseButtonName()
        Me.closeButton.Size = New System.Drawing.Size(75, 23)
        Me.closeButton.TabIndex = 18
        Me.closeButton.Text = ResourceText.CloseButtonText()
        '
        'choiceSeven
        '
        Me.choiceSeven.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceSeven.SetUseBackgroundLoad(False)
        Me.choiceSeven.Location = New System.Drawing.Point(346, 67)
        Me.choiceSeven.Name = ResourceText.ChoiceSevenName()
        Me.choiceSeven.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceSeven.Properties.Appearance.Options.UseBackColor = True
        Me.choiceSeven.Properties.Caption = ResourceText.ChoiceSevenCaption()
        Me.choiceSeven.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceSeven.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceSeven.Size = New System.Drawing.Size(50, 18)
        Me.choiceSeven.TabIndex = 17
        Me.choiceSeven.SetItem(Nothing)
        Me.choiceSeven.SetValidateOnChange(False)
        '
        'choiceSix
        '
        Me.choiceSix.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceSix.SetUseBackgroundLoad(False)
        Me.choiceSix.Location = New System.Drawing.Point(290, 67)
        Me.choiceSix.Name = ResourceText.ChoiceSixName()
        Me.choiceSix.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceSix.Properties.Appearance.Options.UseBackColor = True
        Me.choiceSix.Properties.Caption = ResourceText.ChoiceSixCaption()
        Me.choiceSix.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceSix.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceSix.Size = New System.Drawing.Size(50, 18)
        Me.choiceSix.TabIndex = 16
        Me.choiceSix.SetItem(Nothing)
        Me.choiceSix.SetValidateOnChange(False)
        '
        'choiceFive
        '
        Me.choiceFive.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceFive.SetUseBackgroundLoad(False)
        Me.choiceFive.Location = New System.Drawing.Point(234, 67)
        Me.choiceFive.Name = ResourceText.ChoiceFiveName()
        Me.choiceFive.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceFive.Properties.Appearance.Options.UseBackColor = True
        Me.choiceFive.Properties.Caption = ResourceText.ChoiceFiveCaption()
        Me.choiceFive.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceFive.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceFive.Size = New System.Drawing.Size(50, 18)
        Me.choiceFive.TabIndex = 15
        Me.choiceFive.SetItem(Nothing)
        Me.choiceFive.SetValidateOnChange(False)
        '
        'choiceFour
        '
        Me.choiceFour.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceFour.SetUseBackgroundLoad(False)
        Me.choiceFour.Location = New System.Drawing.Point(178, 67)
        Me.choiceFour.Name = ResourceText.ChoiceFourName()
        Me.choiceFour.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceFour.Properties.Appearance.Options.UseBackColor = True
        Me.choiceFour.Properties.Caption = ResourceText.ChoiceFourCaption()
        Me.choiceFour.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceFour.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceFour.Size = New System.Drawing.Size(50, 18)
        Me.choiceFour.TabIndex = 14
        Me.choiceFour.SetItem(Nothing)
        Me.choiceFour.SetValidateOnChange(False)
        '
        'choiceThree
        '
        Me.choiceThree.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceThree.SetUseBackgroundLoad(False)
        Me.choiceThree.Location = New System.Drawing.Point(122, 67)
        Me.choiceThree.Name = ResourceText.ChoiceThreeName()
        Me.choiceThree.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceThree.Properties.Appearance.Options.UseBackColor = True
        Me.choiceThree.Properties.Caption = ResourceText.ChoiceThreeCaption()
        Me.choiceThree.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceThree.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceThree.Size = New System.Drawing.Size(50, 18)
        Me.choiceThree.TabIndex = 13
        Me.choiceThree.SetItem(Nothing)
        Me.choiceThree.SetValidateOnChange(False)
        '
        'choiceTwo
        '
        Me.choiceTwo.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceTwo.SetUseBackgroundLoad(False)
        Me.choiceTwo.Location = New System.Drawing.Point(66, 67)
        Me.choiceTwo.Name = ResourceText.ChoiceTwoName()
        Me.choiceTwo.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceTwo.Properties.Appearance.Options.UseBackColor = True
        Me.choiceTwo.Properties.Caption = ResourceText.ChoiceTwoCaption()
        Me.choiceTwo.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceTwo.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceTwo.Size = New System.Drawing.Size(50, 18)
        Me.choiceTwo.TabIndex = 12
        Me.choiceTwo.SetItem(Nothing)
        Me.choiceTwo.SetValidateOnChange(False)
        '
        'choiceOne
        '
        Me.choiceOne.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
        Me.choiceOne.SetUseBackgroundLoad(False)
        Me.choiceOne.Location = New System.Drawing.Point(10, 67)
        Me.choiceOne.Name = ResourceText.ChoiceOneName()
        Me.choiceOne.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.choiceOne.Properties.Appearance.Options.UseBackColor = True
        Me.choiceOne.Properties.Caption = ResourceText.ChoiceOneCaption()
        Me.choiceOne.Properties.LookAndFeel.SkinName = ResourceText.SkinName()
        Me.choiceOne.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.choiceOne.Size = New System.Drawing.Size(50, 18)
        Me.choiceOne.TabIndex = 9
        Me.choiceOne.SetItem(Nothing)
        Me.choiceOne.SetValidateOnChange(False)
        '
        'titleLabel
        '
        Me.titleLabel.Location = New System.Drawing.Point(12, 10)
        Me.titleLabel.Name = ResourceText.TitleLabelName()
        Me.titleLabel.Size = New System.Drawing.Size(297, 13)
        Me.titleLabel.TabIndex = 19
        Me.titleLabel.Text = ResourceText.TitleLabelText()
        '
        'TimeSettingsDialog
        '
        Me.AcceptButton = Me.closeButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.closeButton
        Me.ClientSize = New System.Drawing.Size(405, 134)
        Me.Controls.Add(Me.titleLabel)
        Me.Controls.Add(Me.closeButton)
        Me.Controls.Add(Me.choiceSeven)
        Me.Controls.Add(Me.choiceSix)
        Me.Controls.Add(Me.choiceFive)
        Me.Controls.Add(Me.choiceFour)
        Me.Controls.Add(Me.choiceThree)
        Me.Controls.Add(Me.choiceTwo)
        Me.Controls.Add(Me.timeEdit)
        Me.Controls.Add(Me.timeLabel)
        Me.Controls.Add(Me.choiceOne)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceText.TimeSettingsDialogName()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceText.TimeSettingsDialogTitle()
        CType(Me.timeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceSeven.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceSix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceFive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceFour.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceThree.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceTwo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.choiceOne.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private timeEdit As DevExpress.XtraEditors.TimeEdit
    Private timeLabel As DevExpress.XtraEditors.LabelControl
    Private WithEvents closeButton As DevExpress.XtraEditors.SimpleButton
    Private choiceSeven As Global.Controls.ItemCheckBox
    Private choiceSix As Global.Controls.ItemCheckBox
    Private choiceFive As Global.Controls.ItemCheckBox
    Private choiceFour As Global.Controls.ItemCheckBox
    Private choiceThree As Global.Controls.ItemCheckBox
    Private choiceTwo As Global.Controls.ItemCheckBox
    Private choiceOne As Global.Controls.ItemCheckBox
    Private titleLabel As DevExpress.XtraEditors.LabelControl
End Class
End Namespace
