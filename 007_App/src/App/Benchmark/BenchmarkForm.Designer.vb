Namespace App.Benchmark

   Partial Class BenchmarkForm
      Inherits DefragPageBase

      Protected Overrides Sub Dispose(ByVal disposing As Boolean)
         If disposing AndAlso Not Me.components Is Nothing Then
            Me.components.Dispose()
         End If
         MyBase.Dispose(disposing)
      End Sub

      Private Sub InitializeComponent()
         Me.components = New System.ComponentModel.Container
         Me.lblDuration = New System.Windows.Forms.Label
         Me.lblDescription = New System.Windows.Forms.Label
         Me.label7 = New System.Windows.Forms.Label
         Me.lblStatus = New System.Windows.Forms.Label
         Me.label9 = New System.Windows.Forms.Label
         Me.label5 = New System.Windows.Forms.Label
         Me.myBargraph = New BarGraph
         Me.listView = New CellListView
         Me.columnHeader4 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader3 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader2 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader8 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader1 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader5 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader6 = New System.Windows.Forms.ColumnHeader
         Me.columnHeader7 = New System.Windows.Forms.ColumnHeader
         Me.btnStart = New DevExpress.XtraEditors.SimpleButton
         Me.btnStop = New DevExpress.XtraEditors.SimpleButton
         Me.btnInterrupt = New DevExpress.XtraEditors.SimpleButton
         Me.myProperties = New App.Dialogs.ScheduleCheckBox
         CType(Me.myProperties.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
         Me.SuspendLayout()
         '
         'al
         '
         Me.al.Location = New System.Drawing.Point(0, 0)
         Me.al.Size = New System.Drawing.Size(526, 18)
         Me.al.Text = Global.Z.ResourceText.aqx()
         '
         'lblDuration
         '
         Me.lblDuration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.lblDuration.AutoEllipsis = True
         Me.lblDuration.BackColor = System.Drawing.Color.Transparent
         Me.lblDuration.Location = New System.Drawing.Point(7, 204)
         Me.lblDuration.Name = Global.Z.ResourceText.aqy()
         Me.lblDuration.Size = New System.Drawing.Size(166, 13)
         Me.lblDuration.TabIndex = 9
         Me.lblDuration.Text = Global.Z.ResourceText.aqz()
         '
         'lblDescription
         '
         Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.lblDescription.AutoEllipsis = True
         Me.lblDescription.Location = New System.Drawing.Point(8, 250)
         Me.lblDescription.Name = Global.Z.ResourceText.ara()
         Me.lblDescription.Size = New System.Drawing.Size(487, 16)
         Me.lblDescription.TabIndex = 10
         Me.lblDescription.Text = Global.Z.ResourceText.arb()
         '
         'label7
         '
         Me.label7.Location = New System.Drawing.Point(11, 65)
         Me.label7.Name = Global.Z.ResourceText.cc()
         Me.label7.Size = New System.Drawing.Size(275, 13)
         Me.label7.TabIndex = 12
         Me.label7.Text = Global.Z.ResourceText.arc()
         '
         'lblStatus
         '
         Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.lblStatus.AutoEllipsis = True
         Me.lblStatus.Location = New System.Drawing.Point(8, 219)
         Me.lblStatus.Name = Global.Z.ResourceText.ard()
         Me.lblStatus.Size = New System.Drawing.Size(94, 16)
         Me.lblStatus.TabIndex = 22
         Me.lblStatus.Text = Global.Z.ResourceText.are()
         '
         'label9
         '
         Me.label9.Location = New System.Drawing.Point(8, 235)
         Me.label9.Name = Global.Z.ResourceText.nw()
         Me.label9.Size = New System.Drawing.Size(70, 16)
         Me.label9.TabIndex = 24
         Me.label9.Text = Global.Z.ResourceText.arf()
         '
         'label5
         '
         Me.label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.label5.AutoEllipsis = True
         Me.label5.Location = New System.Drawing.Point(74, 235)
         Me.label5.Name = Global.Z.ResourceText.arg()
         Me.label5.Size = New System.Drawing.Size(420, 16)
         Me.label5.TabIndex = 8
         Me.label5.Text = Global.Z.ResourceText.ik()
         '
         'myBargraph
         '
         Me.myBargraph.BackColor = System.Drawing.Color.White
         Me.myBargraph.Cursor = System.Windows.Forms.Cursors.Hand
         Me.myBargraph.Location = New System.Drawing.Point(3, 272)
         Me.myBargraph.Name = Global.Z.ResourceText.arh()
         Me.myBargraph.Size = New System.Drawing.Size(518, 94)
         Me.myBargraph.TabIndex = 27
         '
         'columnHeader4
         '
         Me.columnHeader4.Text = Global.Z.ResourceText.co()
         Me.columnHeader4.Width = 17
         '
         'columnHeader3
         '
         Me.columnHeader3.Text = Global.Z.ResourceText.arj()
         Me.columnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
         Me.columnHeader3.Width = 47
         '
         'columnHeader2
         '
         Me.columnHeader2.Text = Global.Z.ResourceText.ark()
         Me.columnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         Me.columnHeader2.Width = 57
         '
         'columnHeader8
         '
         Me.columnHeader8.Text = Global.Z.ResourceText.arl()
         Me.columnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
         Me.columnHeader8.Width = 52
         '
         'columnHeader1
         '
         Me.columnHeader1.Text = Global.Z.ResourceText.arm()
         Me.columnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         Me.columnHeader1.Width = 68
         '
         'listView
         '
         Me.listView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.listView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader4, Me.columnHeader3, Me.columnHeader2, Me.columnHeader8, Me.columnHeader1, Me.columnHeader5, Me.columnHeader6, Me.columnHeader7})
         Me.listView.FullRowSelect = True
         Me.listView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
         Me.listView.SetSelectionBackColor(System.Drawing.SystemColors.Highlight)
         Me.listView.SetSelectionForeColor(System.Drawing.SystemColors.HighlightText)
         Me.listView.Location = New System.Drawing.Point(3, 81)
         Me.listView.Name = Global.Z.ResourceText.ari()
         Me.listView.Size = New System.Drawing.Size(518, 114)
         Me.listView.TabIndex = 31
         Me.listView.SetCellBackColor(System.Drawing.SystemColors.Control)
         Me.listView.UseCompatibleStateImageBehavior = False
         '
         'columnHeader5
         '
         Me.columnHeader5.Text = Global.Z.ResourceText.arn()
         Me.columnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         Me.columnHeader5.Width = 80
         '
         'columnHeader6
         '
         Me.columnHeader6.Text = Global.Z.ResourceText.aro()
         Me.columnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
         Me.columnHeader6.Width = 101
         '
         'columnHeader7
         '
         Me.columnHeader7.Text = Global.Z.ResourceText.arp()
         Me.columnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
         Me.columnHeader7.Width = 92
         '
         'btnStart
         '
         Me.btnStart.Location = New System.Drawing.Point(20, 30)
         Me.btnStart.Name = Global.Z.ResourceText.aey()
         Me.btnStart.Size = New System.Drawing.Size(120, 23)
         Me.btnStart.TabIndex = 32
         Me.btnStart.Text = Global.Z.ResourceText.im()
         '
         'btnStop
         '
         Me.btnStop.Location = New System.Drawing.Point(146, 30)
         Me.btnStop.Name = Global.Z.ResourceText.aew()
         Me.btnStop.Size = New System.Drawing.Size(120, 23)
         Me.btnStop.TabIndex = 33
         Me.btnStop.Text = Global.Z.ResourceText.aex()
         AddHandler Me.btnStop.Click, AddressOf Me.btnStop_Click
         '
         'btnInterrupt
         '
         Me.btnInterrupt.Location = New System.Drawing.Point(272, 30)
         Me.btnInterrupt.Name = Global.Z.ResourceText.dw()
         Me.btnInterrupt.Size = New System.Drawing.Size(120, 23)
         Me.btnInterrupt.TabIndex = 34
         Me.btnInterrupt.Text = Global.Z.ResourceText.dx()
         Me.btnInterrupt.Visible = False
         AddHandler Me.btnInterrupt.Click, AddressOf Me.btnOptions_Click
         '
         'myProperties
         '
         Me.myProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
         Me.myProperties.Cursor = System.Windows.Forms.Cursors.Hand
         Me.myProperties.SetButtonStyle(System.Windows.Forms.FlatStyle.Flat)
         Me.myProperties.SetUseBackgroundLoad(False)
         Me.myProperties.Location = New System.Drawing.Point(3, 374)
         Me.myProperties.Name = Global.Z.ResourceText.ea()
         Me.myProperties.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
         Me.myProperties.Properties.Appearance.Options.UseBackColor = True
         Me.myProperties.Properties.Caption = Global.Z.ResourceText.eb()
         Me.myProperties.Properties.LookAndFeel.SkinName = Global.Z.ResourceText.ec()
         Me.myProperties.Properties.LookAndFeel.UseDefaultLookAndFeel = False
         Me.myProperties.SetKeyPrefix(Nothing)
         Me.myProperties.Size = New System.Drawing.Size(520, 18)
         Me.myProperties.TabIndex = 35
         Me.myProperties.SetItem(Nothing)
         Me.myProperties.SetValidateOnChange(False)
         '
         'BenchmarkForm
         '
         Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 13)
         Me.v(Global.Z.ResourceText.aqx())
         Me.Controls.Add(Me.myProperties)
         Me.Controls.Add(Me.btnInterrupt)
         Me.Controls.Add(Me.btnStop)
         Me.Controls.Add(Me.btnStart)
         Me.Controls.Add(Me.listView)
         Me.Controls.Add(Me.myBargraph)
         Me.Controls.Add(Me.label5)
         Me.Controls.Add(Me.label9)
         Me.Controls.Add(Me.lblStatus)
         Me.Controls.Add(Me.label7)
         Me.Controls.Add(Me.lblDescription)
         Me.Controls.Add(Me.lblDuration)
         Me.Name = Global.Z.ResourceText.arq()
         Me.Size = New System.Drawing.Size(524, 397)
         Me.Controls.SetChildIndex(Me.lblDuration, 0)
         Me.Controls.SetChildIndex(Me.lblDescription, 0)
         Me.Controls.SetChildIndex(Me.label7, 0)
         Me.Controls.SetChildIndex(Me.lblStatus, 0)
         Me.Controls.SetChildIndex(Me.label9, 0)
         Me.Controls.SetChildIndex(Me.label5, 0)
         Me.Controls.SetChildIndex(Me.myBargraph, 0)
         Me.Controls.SetChildIndex(Me.al, 0)
         Me.Controls.SetChildIndex(Me.listView, 0)
         Me.Controls.SetChildIndex(Me.btnStart, 0)
         Me.Controls.SetChildIndex(Me.btnStop, 0)
         Me.Controls.SetChildIndex(Me.btnInterrupt, 0)
         Me.Controls.SetChildIndex(Me.myProperties, 0)
         CType(Me.myProperties.Properties, System.ComponentModel.ISupportInitialize).EndInit()
         Me.ResumeLayout(False)
         Me.PerformLayout()

      End Sub

      Private components As System.ComponentModel.IContainer
      Private lblDuration As System.Windows.Forms.Label
      Private lblDescription As System.Windows.Forms.Label
      Private label7 As System.Windows.Forms.Label
      Private lblStatus As System.Windows.Forms.Label
      Private label9 As System.Windows.Forms.Label
      Private label5 As System.Windows.Forms.Label
      Private myBargraph As BarGraph
      Private listView As CellListView
      Private columnHeader4 As System.Windows.Forms.ColumnHeader
      Private columnHeader3 As System.Windows.Forms.ColumnHeader
      Private columnHeader2 As System.Windows.Forms.ColumnHeader
      Private columnHeader8 As System.Windows.Forms.ColumnHeader
      Private columnHeader1 As System.Windows.Forms.ColumnHeader
      Private columnHeader5 As System.Windows.Forms.ColumnHeader
      Private columnHeader6 As System.Windows.Forms.ColumnHeader
      Private columnHeader7 As System.Windows.Forms.ColumnHeader
      Private btnStart As DevExpress.XtraEditors.SimpleButton
      Private btnStop As DevExpress.XtraEditors.SimpleButton
      Private btnInterrupt As DevExpress.XtraEditors.SimpleButton
      Private myProperties As App.Dialogs.ScheduleCheckBox

   End Class

End Namespace
