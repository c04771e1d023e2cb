Namespace RegistryCleanup
    Partial Class ScanForm
        Inherits BaseForm

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If (components IsNot Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        Friend sourceList As OptionGrid
        Friend currentItemLabel As System.Windows.Forms.Label
        Friend elapsedLabel As System.Windows.Forms.Label
        Friend statusLabel As System.Windows.Forms.Label
        Friend actionLabel As System.Windows.Forms.Label
        Friend actionLink As System.Windows.Forms.LinkLabel
        Friend hintLabel As System.Windows.Forms.Label
        Friend stepProgress As System.Windows.Forms.ProgressBar
        Friend totalProgress As System.Windows.Forms.ProgressBar
        Friend detailLabel As System.Windows.Forms.Label
        Friend summaryLabel As System.Windows.Forms.Label
        Friend sizeLabel As System.Windows.Forms.Label
        Friend countLabel As System.Windows.Forms.Label
        Friend selectAllBox As ScanCheckBox
        Friend resultsPanel As ResultPanel
        Friend percentLabel As System.Windows.Forms.Label

        Private Sub InitializeComponent()
            Me.sourceList = New OptionGrid()
            Me.currentItemLabel = New System.Windows.Forms.Label()
            Me.elapsedLabel = New System.Windows.Forms.Label()
            Me.statusLabel = New System.Windows.Forms.Label()
            Me.actionLabel = New System.Windows.Forms.Label()
            Me.actionLink = New System.Windows.Forms.LinkLabel()
            Me.hintLabel = New System.Windows.Forms.Label()
            Me.stepProgress = New System.Windows.Forms.ProgressBar()
            Me.totalProgress = New System.Windows.Forms.ProgressBar()
            Me.detailLabel = New System.Windows.Forms.Label()
            Me.summaryLabel = New System.Windows.Forms.Label()
            Me.sizeLabel = New System.Windows.Forms.Label()
            Me.countLabel = New System.Windows.Forms.Label()
            Me.selectAllBox = New ScanCheckBox()
            Me.resultsPanel = New ResultPanel()
            Me.percentLabel = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'ig
            '
            Me.ig.Location = New System.Drawing.Point(0, 0)
            Me.ig.Size = New System.Drawing.Size(526, 18)
            Me.ig.Text = "Очистка системы"
            '
            'sourceList
            '
            Me.sourceList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.sourceList.Kb(0)
            Me.sourceList.Kt(0)
            Me.sourceList.Kf(0)
            Me.sourceList.Ks(0)
            Me.sourceList.Location = New System.Drawing.Point(13, 298)
            Me.sourceList.Name = ResourceStrings.ceb()
            Me.sourceList.Size = New System.Drawing.Size(508, 96)
            Me.sourceList.TabIndex = 6
            Me.sourceList.bdc(0)
            '
            'currentItemLabel
            '
            Me.currentItemLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.currentItemLabel.AutoEllipsis = True
            Me.currentItemLabel.Location = New System.Drawing.Point(25, 104)
            Me.currentItemLabel.Name = "progressStatus"
            Me.currentItemLabel.Size = New System.Drawing.Size(487, 16)
            Me.currentItemLabel.TabIndex = 10
            Me.currentItemLabel.Text = "StatusText"
            '
            'elapsedLabel
            '
            Me.elapsedLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.elapsedLabel.AutoEllipsis = True
            Me.elapsedLabel.Location = New System.Drawing.Point(345, 30)
            Me.elapsedLabel.Name = "totalFilesAmountFixedLabel"
            Me.elapsedLabel.Size = New System.Drawing.Size(166, 13)
            Me.elapsedLabel.TabIndex = 9
            Me.elapsedLabel.Text = "Всего файлов очищено:"
            '
            'statusLabel
            '
            Me.statusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.statusLabel.AutoEllipsis = True
            Me.statusLabel.Location = New System.Drawing.Point(91, 89)
            Me.statusLabel.Name = ResourceStrings.cef()
            Me.statusLabel.Size = New System.Drawing.Size(420, 16)
            Me.statusLabel.TabIndex = 8
            Me.statusLabel.Text = ResourceStrings.bra()
            '
            'actionLabel
            '
            Me.actionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.actionLabel.AutoEllipsis = True
            Me.actionLabel.Location = New System.Drawing.Point(25, 59)
            Me.actionLabel.Name = ResourceStrings.ceg()
            Me.actionLabel.Size = New System.Drawing.Size(410, 13)
            Me.actionLabel.TabIndex = 7
            Me.actionLabel.Text = ResourceStrings.cdp()
            '
            'actionLink
            '
            Me.actionLink.AutoSize = True
            Me.actionLink.Location = New System.Drawing.Point(15, 30)
            Me.actionLink.Name = "mainProcessLink"
            Me.actionLink.Size = New System.Drawing.Size(62, 13)
            Me.actionLink.TabIndex = 11
            Me.actionLink.TabStop = True
            Me.actionLink.Text = "Начать скан"
            '
            'hintLabel
            '
            Me.hintLabel.Location = New System.Drawing.Point(25, 282)
            Me.hintLabel.Name = "avaliableSpaceLabel"
            Me.hintLabel.Size = New System.Drawing.Size(275, 13)
            Me.hintLabel.TabIndex = 12
            Me.hintLabel.Text = "Свободное место на дисках:"
            '
            'stepProgress
            '
            Me.stepProgress.Location = New System.Drawing.Point(28, 141)
            Me.stepProgress.Name = "progressBar1"
            Me.stepProgress.Size = New System.Drawing.Size(484, 13)
            Me.stepProgress.Step = 1
            Me.stepProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
            Me.stepProgress.TabIndex = 13
            '
            'totalProgress
            '
            Me.totalProgress.Location = New System.Drawing.Point(28, 174)
            Me.totalProgress.Name = "KbProgressBar"
            Me.totalProgress.Size = New System.Drawing.Size(484, 13)
            Me.totalProgress.Step = 1
            Me.totalProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
            Me.totalProgress.TabIndex = 14
            '
            'detailLabel
            '
            Me.detailLabel.Location = New System.Drawing.Point(25, 125)
            Me.detailLabel.Name = "label11"
            Me.detailLabel.Size = New System.Drawing.Size(236, 13)
            Me.detailLabel.TabIndex = 15
            Me.detailLabel.Text = "Найдено мусорных данных(Kb) :"
            '
            'summaryLabel
            '
            Me.summaryLabel.Location = New System.Drawing.Point(25, 157)
            Me.summaryLabel.Name = "timeAmountFixedLabel"
            Me.summaryLabel.Size = New System.Drawing.Size(275, 14)
            Me.summaryLabel.TabIndex = 21
            Me.summaryLabel.Text = "Общее время очистки:"
            '
            'sizeLabel
            '
            Me.sizeLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.sizeLabel.AutoEllipsis = True
            Me.sizeLabel.Location = New System.Drawing.Point(25, 73)
            Me.sizeLabel.Name = "statusFixedLabel"
            Me.sizeLabel.Size = New System.Drawing.Size(94, 16)
            Me.sizeLabel.TabIndex = 22
            Me.sizeLabel.Text = ResourceStrings.cdr()
            '
            'countLabel
            '
            Me.countLabel.Location = New System.Drawing.Point(25, 89)
            Me.countLabel.Name = "label2"
            Me.countLabel.Size = New System.Drawing.Size(70, 16)
            Me.countLabel.TabIndex = 24
            Me.countLabel.Text = "label2"
            '
            'selectAllBox
            '
            Me.selectAllBox.AutoSize = True
            Me.selectAllBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
            Me.selectAllBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.selectAllBox.DeferLoad = False
            Me.selectAllBox.Location = New System.Drawing.Point(142, 27)
            Me.selectAllBox.Name = "searchForSystemErrorsOptionCheckBox"
            Me.selectAllBox.Size = New System.Drawing.Size(63, 17)
            Me.selectAllBox.TabIndex = 26
            Me.selectAllBox.Text = "Ошибки"
            Me.selectAllBox.Item = Nothing
            Me.selectAllBox.UseVisualStyleBackColor = True
            '
            'resultsPanel
            '
            Me.resultsPanel.BackColor = System.Drawing.Color.White
            Me.resultsPanel.Cursor = System.Windows.Forms.Cursors.Hand
            Me.resultsPanel.Location = New System.Drawing.Point(28, 197)
            Me.resultsPanel.Name = "anCleaner"
            Me.resultsPanel.Size = New System.Drawing.Size(483, 70)
            Me.resultsPanel.TabIndex = 27
            '
            'percentLabel
            '
            Me.percentLabel.AutoSize = True
            Me.percentLabel.Location = New System.Drawing.Point(345, 59)
            Me.percentLabel.Name = "modulesToDisableLabel"
            Me.percentLabel.Size = New System.Drawing.Size(121, 13)
            Me.percentLabel.TabIndex = 28
            Me.percentLabel.Text = "Найдено файлов(шт.):"
            '
            'ScanForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.z("Очистка системы")
            Me.Controls.Add(Me.percentLabel)
            Me.Controls.Add(Me.resultsPanel)
            Me.Controls.Add(Me.selectAllBox)
            Me.Controls.Add(Me.statusLabel)
            Me.Controls.Add(Me.countLabel)
            Me.Controls.Add(Me.sizeLabel)
            Me.Controls.Add(Me.summaryLabel)
            Me.Controls.Add(Me.detailLabel)
            Me.Controls.Add(Me.totalProgress)
            Me.Controls.Add(Me.stepProgress)
            Me.Controls.Add(Me.hintLabel)
            Me.Controls.Add(Me.actionLink)
            Me.Controls.Add(Me.currentItemLabel)
            Me.Controls.Add(Me.elapsedLabel)
            Me.Controls.Add(Me.actionLabel)
            Me.Controls.Add(Me.sourceList)
            Me.Name = "CleanButton"
            Me.Size = New System.Drawing.Size(524, 397)
            Me.Controls.SetChildIndex(Me.sourceList, 0)
            Me.Controls.SetChildIndex(Me.ig, 0)
            Me.Controls.SetChildIndex(Me.actionLabel, 0)
            Me.Controls.SetChildIndex(Me.elapsedLabel, 0)
            Me.Controls.SetChildIndex(Me.currentItemLabel, 0)
            Me.Controls.SetChildIndex(Me.actionLink, 0)
            Me.Controls.SetChildIndex(Me.hintLabel, 0)
            Me.Controls.SetChildIndex(Me.stepProgress, 0)
            Me.Controls.SetChildIndex(Me.totalProgress, 0)
            Me.Controls.SetChildIndex(Me.detailLabel, 0)
            Me.Controls.SetChildIndex(Me.summaryLabel, 0)
            Me.Controls.SetChildIndex(Me.sizeLabel, 0)
            Me.Controls.SetChildIndex(Me.countLabel, 0)
            Me.Controls.SetChildIndex(Me.statusLabel, 0)
            Me.Controls.SetChildIndex(Me.selectAllBox, 0)
            Me.Controls.SetChildIndex(Me.resultsPanel, 0)
            Me.Controls.SetChildIndex(Me.percentLabel, 0)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
