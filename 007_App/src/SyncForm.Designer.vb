Partial Class SyncForm
    Inherits ExpandablePanel

    'UserControl overrides dispose to clean up the components.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.logView1 = New PagingControl
        Me.ScanStatus = New System.Windows.Forms.Label
        Me.ScanDateLabel = New System.Windows.Forms.Label
        Me.ScanPathLabel = New System.Windows.Forms.Label
        Me.CurrentFileLabel = New System.Windows.Forms.Label
        Me.AttemptingToScanLabel = New System.Windows.Forms.Label
        Me.ScanProgress = New System.Windows.Forms.ProgressBar
        Me.FolderProgress = New System.Windows.Forms.ProgressBar
        Me.ScanProgressLabel = New System.Windows.Forms.Label
        Me.FolderProgressLabel = New System.Windows.Forms.Label
        Me.VirusScanPercent = New System.Windows.Forms.Label
        Me.JunkScanPercent = New System.Windows.Forms.Label
        Me.ExportToCsvButton = New SettingCheckBox
        Me.CurrentLog = New Presets.ScanLogView
        Me.MinutesLabel = New System.Windows.Forms.Label
        Me.TotalProgressLabel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'HeaderLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(526, 18)
        Me._headerLabel.Text = "Debug Scan"
        '
        'logView1
        '
        Me.logView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.logView1.BottomPadding = 0
        Me.logView1.PageIndex = 0
        Me.logView1.ItemSpacing = 0
        Me.logView1.LeftPadding = 0
        Me.logView1.Location = New System.Drawing.Point(13, 298)
        Me.logView1.Margin = New System.Windows.Forms.Padding(0)
        Me.logView1.Name = "logView1"
        Me.logView1.Size = New System.Drawing.Size(508, 96)
        Me.logView1.TabIndex = 6
        Me.logView1.TopPadding = 0
        '
        'ScanStatus
        '
        Me.ScanStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanStatus.AutoEllipsis = True
        Me.ScanStatus.Location = New System.Drawing.Point(25, 104)
        Me.ScanStatus.Name = "ScanStatus"
        Me.ScanStatus.Size = New System.Drawing.Size(487, 16)
        Me.ScanStatus.TabIndex = 10
        Me.ScanStatus.Text = "Scan Status: Idle"
        '
        'ScanDateLabel
        '
        Me.ScanDateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanDateLabel.AutoEllipsis = True
        Me.ScanDateLabel.BackColor = System.Drawing.Color.Transparent
        Me.ScanDateLabel.Location = New System.Drawing.Point(345, 30)
        Me.ScanDateLabel.Name = "ScanDateLabel"
        Me.ScanDateLabel.Size = New System.Drawing.Size(166, 13)
        Me.ScanDateLabel.TabIndex = 9
        Me.ScanDateLabel.Text = "Date: 3/14/2007"
        '
        'ScanPathLabel
        '
        Me.ScanPathLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanPathLabel.AutoEllipsis = True
        Me.ScanPathLabel.Location = New System.Drawing.Point(91, 89)
        Me.ScanPathLabel.Name = "ScanPathLabel"
        Me.ScanPathLabel.Size = New System.Drawing.Size(420, 16)
        Me.ScanPathLabel.TabIndex = 8
        Me.ScanPathLabel.Text = "C:\Documents nad Settings"
        '
        'CurrentFileLabel
        '
        Me.CurrentFileLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CurrentFileLabel.AutoEllipsis = True
        Me.CurrentFileLabel.Location = New System.Drawing.Point(25, 59)
        Me.CurrentFileLabel.Name = "CurrentFileLabel"
        Me.CurrentFileLabel.Size = New System.Drawing.Size(314, 13)
        Me.CurrentFileLabel.TabIndex = 7
        Me.CurrentFileLabel.Text = "Checking: AutoExec.Bat"
        '
        'AttemptingToScanLabel
        '
        Me.AttemptingToScanLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AttemptingToScanLabel.Location = New System.Drawing.Point(25, 282)
        Me.AttemptingToScanLabel.Name = "AttemptingToScanLabel"
        Me.AttemptingToScanLabel.Size = New System.Drawing.Size(275, 13)
        Me.AttemptingToScanLabel.TabIndex = 12
        Me.AttemptingToScanLabel.Text = "Scan is attempting to update."
        '
        'ScanProgress
        '
        Me.ScanProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScanProgress.BackColor = System.Drawing.SystemColors.Control
        Me.ScanProgress.Location = New System.Drawing.Point(28, 141)
        Me.ScanProgress.Name = "ScanProgress"
        Me.ScanProgress.Size = New System.Drawing.Size(484, 13)
        Me.ScanProgress.Step = 1
        Me.ScanProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ScanProgress.TabIndex = 13
        '
        'FolderProgress
        '
        Me.FolderProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FolderProgress.BackColor = System.Drawing.SystemColors.Control
        Me.FolderProgress.Location = New System.Drawing.Point(28, 174)
        Me.FolderProgress.Name = "FolderProgress"
        Me.FolderProgress.Size = New System.Drawing.Size(484, 13)
        Me.FolderProgress.Step = 1
        Me.FolderProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.FolderProgress.TabIndex = 14
        '
        'ScanProgressLabel
        '
        Me.ScanProgressLabel.Location = New System.Drawing.Point(25, 125)
        Me.ScanProgressLabel.Name = "ScanProgressLabel"
        Me.ScanProgressLabel.Size = New System.Drawing.Size(236, 13)
        Me.ScanProgressLabel.TabIndex = 15
        Me.ScanProgressLabel.Text = "Registry Scan Progress: 0%"
        '
        'FolderProgressLabel
        '
        Me.FolderProgressLabel.Location = New System.Drawing.Point(25, 157)
        Me.FolderProgressLabel.Name = "FolderProgressLabel"
        Me.FolderProgressLabel.Size = New System.Drawing.Size(275, 14)
        Me.FolderProgressLabel.TabIndex = 21
        Me.FolderProgressLabel.Text = "Folder Scan Progress: 0%"
        '
        'VirusScanPercent
        '
        Me.VirusScanPercent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VirusScanPercent.AutoEllipsis = True
        Me.VirusScanPercent.Location = New System.Drawing.Point(25, 73)
        Me.VirusScanPercent.Name = "VirusScanPercent"
        Me.VirusScanPercent.Size = New System.Drawing.Size(94, 16)
        Me.VirusScanPercent.TabIndex = 22
        Me.VirusScanPercent.Text = "Done --%"
        '
        'JunkScanPercent
        '
        Me.JunkScanPercent.Location = New System.Drawing.Point(25, 89)
        Me.JunkScanPercent.Name = "JunkScanPercent"
        Me.JunkScanPercent.Size = New System.Drawing.Size(70, 16)
        Me.JunkScanPercent.TabIndex = 24
        Me.JunkScanPercent.Text = "Scan %"
        '
        'ExportToCsvButton
        '
        Me.ExportToCsvButton.AutoSize = True
        Me.ExportToCsvButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.ExportToCsvButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExportToCsvButton.IsLoading = False
        Me.ExportToCsvButton.Location = New System.Drawing.Point(142, 27)
        Me.ExportToCsvButton.Name = "ExportToCsvButton"
        Me.ExportToCsvButton.Size = New System.Drawing.Size(63, 17)
        Me.ExportToCsvButton.TabIndex = 26
        Me.ExportToCsvButton.Text = "Export"
        Me.ExportToCsvButton.Setting = Nothing
        Me.ExportToCsvButton.UseVisualStyleBackColor = True
        '
        'CurrentLog
        '
        Me.CurrentLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CurrentLog.BackColor = System.Drawing.Color.White
        Me.CurrentLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CurrentLog.Location = New System.Drawing.Point(28, 197)
        Me.CurrentLog.Name = "CurrentLog"
        Me.CurrentLog.Size = New System.Drawing.Size(483, 70)
        Me.CurrentLog.TabIndex = 27
        '
        'MinutesLabel
        '
        Me.MinutesLabel.AutoSize = True
        Me.MinutesLabel.Location = New System.Drawing.Point(345, 59)
        Me.MinutesLabel.Name = "MinutesLabel"
        Me.MinutesLabel.Size = New System.Drawing.Size(121, 13)
        Me.MinutesLabel.TabIndex = 28
        Me.MinutesLabel.Text = "Scan Time: __:__"
        '
        'TotalProgressLabel
        '
        Me.TotalProgressLabel.AutoSize = True
        Me.TotalProgressLabel.BackColor = System.Drawing.Color.Transparent
        Me.TotalProgressLabel.Location = New System.Drawing.Point(25, 30)
        Me.TotalProgressLabel.Name = "TotalProgressLabel"
        Me.TotalProgressLabel.Size = New System.Drawing.Size(57, 13)
        Me.TotalProgressLabel.TabIndex = 29
        Me.TotalProgressLabel.TabStop = True
        Me.TotalProgressLabel.Text = "Total: 0%"
        '
        'SyncForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.TotalProgressLabel)
        Me.Controls.Add(Me.MinutesLabel)
        Me.Controls.Add(Me.CurrentLog)
        Me.Controls.Add(Me.ExportToCsvButton)
        Me.Controls.Add(Me.ScanPathLabel)
        Me.Controls.Add(Me.JunkScanPercent)
        Me.Controls.Add(Me.VirusScanPercent)
        Me.Controls.Add(Me.FolderProgressLabel)
        Me.Controls.Add(Me.ScanProgressLabel)
        Me.Controls.Add(Me.FolderProgress)
        Me.Controls.Add(Me.ScanProgress)
        Me.Controls.Add(Me.AttemptingToScanLabel)
        Me.Controls.Add(Me.ScanStatus)
        Me.Controls.Add(Me.ScanDateLabel)
        Me.Controls.Add(Me.CurrentFileLabel)
        Me.Controls.Add(Me.logView1)
        Me.Name = "BugScan"
        Me.Size = New System.Drawing.Size(524, 397)
        Me.Controls.SetChildIndex(Me.logView1, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.CurrentFileLabel, 0)
        Me.Controls.SetChildIndex(Me.ScanDateLabel, 0)
        Me.Controls.SetChildIndex(Me.ScanStatus, 0)
        Me.Controls.SetChildIndex(Me.AttemptingToScanLabel, 0)
        Me.Controls.SetChildIndex(Me.ScanProgress, 0)
        Me.Controls.SetChildIndex(Me.FolderProgress, 0)
        Me.Controls.SetChildIndex(Me.ScanProgressLabel, 0)
        Me.Controls.SetChildIndex(Me.FolderProgressLabel, 0)
        Me.Controls.SetChildIndex(Me.VirusScanPercent, 0)
        Me.Controls.SetChildIndex(Me.JunkScanPercent, 0)
        Me.Controls.SetChildIndex(Me.ScanPathLabel, 0)
        Me.Controls.SetChildIndex(Me.ExportToCsvButton, 0)
        Me.Controls.SetChildIndex(Me.CurrentLog, 0)
        Me.Controls.SetChildIndex(Me.MinutesLabel, 0)
        Me.Controls.SetChildIndex(Me.TotalProgressLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private logView1 As PagingControl
    Private ScanStatus As System.Windows.Forms.Label
    Private ScanDateLabel As System.Windows.Forms.Label
    Private ScanPathLabel As System.Windows.Forms.Label
    Private CurrentFileLabel As System.Windows.Forms.Label
    Private AttemptingToScanLabel As System.Windows.Forms.Label
    Private ScanProgress As System.Windows.Forms.ProgressBar
    Private FolderProgress As System.Windows.Forms.ProgressBar
    Private ScanProgressLabel As System.Windows.Forms.Label
    Private FolderProgressLabel As System.Windows.Forms.Label
    Private VirusScanPercent As System.Windows.Forms.Label
    Private JunkScanPercent As System.Windows.Forms.Label
    Private ExportToCsvButton As SettingCheckBox
    Private CurrentLog As Presets.ScanLogView
    Private MinutesLabel As System.Windows.Forms.Label
    Private TotalProgressLabel As System.Windows.Forms.LinkLabel
End Class
