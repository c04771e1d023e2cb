Namespace Scanner
    Partial Class ScanForm
        Inherits T

        'UserControl overrides dispose to clean up the component list.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Private Sub InitializeComponent()
            Me.itemList = New OE
            Me.statusLabel = New System.Windows.Forms.Label
            Me.elapsedLabel = New System.Windows.Forms.Label
            Me.currentPathLabel = New System.Windows.Forms.Label
            Me.progressLabel = New System.Windows.Forms.Label
            Me.actionLink = New System.Windows.Forms.LinkLabel
            Me.hintLabel = New System.Windows.Forms.Label
            Me.itemProgressBar = New System.Windows.Forms.ProgressBar
            Me.totalProgressBar = New System.Windows.Forms.ProgressBar
            Me.volumeLabel = New System.Windows.Forms.Label
            Me.messageLabel = New System.Windows.Forms.Label
            Me.rateLabel = New System.Windows.Forms.Label
            Me.sourceLabel = New System.Windows.Forms.Label
            Me.enabledCheck = New e
            Me.resultView = New OM
            Me.percentLabel = New System.Windows.Forms.Label
            Me.SuspendLayout()
            '
            'db
            '
            Me.db.Location = New System.Drawing.Point(0, 0)
            Me.db.Size = New System.Drawing.Size(526, 18)
            Me.db.Text = bq.any
            '
            'itemList
            '
            Me.itemList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.itemList.pv(0)
            Me.itemList.px(0)
            Me.itemList.pr(0)
            Me.itemList.pz(0)
            Me.itemList.Location = New System.Drawing.Point(13, 298)
            Me.itemList.Name = bq.anz
            Me.itemList.Size = New System.Drawing.Size(508, 96)
            Me.itemList.TabIndex = 6
            Me.itemList.pt(0)
            '
            'statusLabel
            '
            Me.statusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.statusLabel.AutoEllipsis = True
            Me.statusLabel.Location = New System.Drawing.Point(25, 104)
            Me.statusLabel.Name = bq.aoa
            Me.statusLabel.Size = New System.Drawing.Size(487, 16)
            Me.statusLabel.TabIndex = 10
            Me.statusLabel.Text = bq.anr
            '
            'elapsedLabel
            '
            Me.elapsedLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.elapsedLabel.AutoEllipsis = True
            Me.elapsedLabel.Location = New System.Drawing.Point(345, 30)
            Me.elapsedLabel.Name = bq.aob
            Me.elapsedLabel.Size = New System.Drawing.Size(166, 13)
            Me.elapsedLabel.TabIndex = 9
            Me.elapsedLabel.Text = bq.aoc
            '
            'currentPathLabel
            '
            Me.currentPathLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.currentPathLabel.AutoEllipsis = True
            Me.currentPathLabel.Location = New System.Drawing.Point(91, 89)
            Me.currentPathLabel.Name = bq.aod
            Me.currentPathLabel.Size = New System.Drawing.Size(420, 16)
            Me.currentPathLabel.TabIndex = 8
            Me.currentPathLabel.Text = bq.abq
            '
            'progressLabel
            '
            Me.progressLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.progressLabel.AutoEllipsis = True
            Me.progressLabel.Location = New System.Drawing.Point(25, 59)
            Me.progressLabel.Name = bq.aoe
            Me.progressLabel.Size = New System.Drawing.Size(410, 13)
            Me.progressLabel.TabIndex = 7
            Me.progressLabel.Text = bq.ann
            '
            'actionLink
            '
            Me.actionLink.AutoSize = True
            Me.actionLink.Location = New System.Drawing.Point(15, 30)
            Me.actionLink.Name = bq.aof
            Me.actionLink.Size = New System.Drawing.Size(62, 13)
            Me.actionLink.TabIndex = 11
            Me.actionLink.TabStop = True
            Me.actionLink.Text = bq.xe
            '
            'hintLabel
            '
            Me.hintLabel.Location = New System.Drawing.Point(25, 282)
            Me.hintLabel.Name = bq.tg
            Me.hintLabel.Size = New System.Drawing.Size(275, 13)
            Me.hintLabel.TabIndex = 12
            Me.hintLabel.Text = bq.aog
            '
            'itemProgressBar
            '
            Me.itemProgressBar.Location = New System.Drawing.Point(28, 141)
            Me.itemProgressBar.Name = bq.aoh
            Me.itemProgressBar.Size = New System.Drawing.Size(484, 13)
            Me.itemProgressBar.Step = 1
            Me.itemProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
            Me.itemProgressBar.TabIndex = 13
            '
            'totalProgressBar
            '
            Me.totalProgressBar.Location = New System.Drawing.Point(28, 174)
            Me.totalProgressBar.Name = bq.aoi
            Me.totalProgressBar.Size = New System.Drawing.Size(484, 13)
            Me.totalProgressBar.Step = 1
            Me.totalProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
            Me.totalProgressBar.TabIndex = 14
            '
            'volumeLabel
            '
            Me.volumeLabel.Location = New System.Drawing.Point(25, 125)
            Me.volumeLabel.Name = bq.alg
            Me.volumeLabel.Size = New System.Drawing.Size(236, 13)
            Me.volumeLabel.TabIndex = 15
            Me.volumeLabel.Text = bq.aoj
            '
            'messageLabel
            '
            Me.messageLabel.Location = New System.Drawing.Point(25, 157)
            Me.messageLabel.Name = bq.tu
            Me.messageLabel.Size = New System.Drawing.Size(275, 14)
            Me.messageLabel.TabIndex = 21
            Me.messageLabel.Text = bq.aok
            '
            'rateLabel
            '
            Me.rateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.rateLabel.AutoEllipsis = True
            Me.rateLabel.Location = New System.Drawing.Point(25, 73)
            Me.rateLabel.Name = bq.aol
            Me.rateLabel.Size = New System.Drawing.Size(94, 16)
            Me.rateLabel.TabIndex = 22
            Me.rateLabel.Text = bq.anp
            '
            'sourceLabel
            '
            Me.sourceLabel.Location = New System.Drawing.Point(25, 89)
            Me.sourceLabel.Name = bq.alk
            Me.sourceLabel.Size = New System.Drawing.Size(70, 16)
            Me.sourceLabel.TabIndex = 24
            Me.sourceLabel.Text = bq.aom
            '
            'enabledCheck
            '
            Me.enabledCheck.AutoSize = True
            Me.enabledCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
            Me.enabledCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.enabledCheck.Ou(False)
            Me.enabledCheck.Location = New System.Drawing.Point(142, 27)
            Me.enabledCheck.Name = bq.aon
            Me.enabledCheck.Size = New System.Drawing.Size(63, 17)
            Me.enabledCheck.TabIndex = 26
            Me.enabledCheck.Text = bq.xg
            Me.enabledCheck.[Or](Nothing)
            Me.enabledCheck.UseVisualStyleBackColor = True
            '
            'resultView
            '
            Me.resultView.BackColor = System.Drawing.Color.White
            Me.resultView.Cursor = System.Windows.Forms.Cursors.Hand
            Me.resultView.Location = New System.Drawing.Point(28, 197)
            Me.resultView.Name = bq.aoo
            Me.resultView.Size = New System.Drawing.Size(483, 70)
            Me.resultView.TabIndex = 27
            '
            'percentLabel
            '
            Me.percentLabel.AutoSize = True
            Me.percentLabel.Location = New System.Drawing.Point(345, 59)
            Me.percentLabel.Name = bq.aop
            Me.percentLabel.Size = New System.Drawing.Size(121, 13)
            Me.percentLabel.TabIndex = 28
            Me.percentLabel.Text = bq.aoq
            '
            'ScanForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            de(bq.any)
            Me.Controls.Add(Me.percentLabel)
            Me.Controls.Add(Me.resultView)
            Me.Controls.Add(Me.enabledCheck)
            Me.Controls.Add(Me.currentPathLabel)
            Me.Controls.Add(Me.sourceLabel)
            Me.Controls.Add(Me.rateLabel)
            Me.Controls.Add(Me.messageLabel)
            Me.Controls.Add(Me.volumeLabel)
            Me.Controls.Add(Me.totalProgressBar)
            Me.Controls.Add(Me.itemProgressBar)
            Me.Controls.Add(Me.hintLabel)
            Me.Controls.Add(Me.actionLink)
            Me.Controls.Add(Me.statusLabel)
            Me.Controls.Add(Me.elapsedLabel)
            Me.Controls.Add(Me.progressLabel)
            Me.Controls.Add(Me.itemList)
            Me.Name = bq.aor
            Me.Size = New System.Drawing.Size(524, 397)
            Me.Controls.SetChildIndex(Me.itemList, 0)
            Me.Controls.SetChildIndex(Me.db, 0)
            Me.Controls.SetChildIndex(Me.progressLabel, 0)
            Me.Controls.SetChildIndex(Me.elapsedLabel, 0)
            Me.Controls.SetChildIndex(Me.statusLabel, 0)
            Me.Controls.SetChildIndex(Me.actionLink, 0)
            Me.Controls.SetChildIndex(Me.hintLabel, 0)
            Me.Controls.SetChildIndex(Me.itemProgressBar, 0)
            Me.Controls.SetChildIndex(Me.totalProgressBar, 0)
            Me.Controls.SetChildIndex(Me.volumeLabel, 0)
            Me.Controls.SetChildIndex(Me.messageLabel, 0)
            Me.Controls.SetChildIndex(Me.rateLabel, 0)
            Me.Controls.SetChildIndex(Me.sourceLabel, 0)
            Me.Controls.SetChildIndex(Me.currentPathLabel, 0)
            Me.Controls.SetChildIndex(Me.enabledCheck, 0)
            Me.Controls.SetChildIndex(Me.resultView, 0)
            Me.Controls.SetChildIndex(Me.percentLabel, 0)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Private itemList As OE
        Private statusLabel As System.Windows.Forms.Label
        Private elapsedLabel As System.Windows.Forms.Label
        Private currentPathLabel As System.Windows.Forms.Label
        Private progressLabel As System.Windows.Forms.Label
        Private actionLink As System.Windows.Forms.LinkLabel
        Private hintLabel As System.Windows.Forms.Label
        Private itemProgressBar As System.Windows.Forms.ProgressBar
        Private totalProgressBar As System.Windows.Forms.ProgressBar
        Private volumeLabel As System.Windows.Forms.Label
        Private messageLabel As System.Windows.Forms.Label
        Private rateLabel As System.Windows.Forms.Label
        Private sourceLabel As System.Windows.Forms.Label
        Private enabledCheck As e
        Private resultView As OM
        Private percentLabel As System.Windows.Forms.Label
    End Class
End Namespace
