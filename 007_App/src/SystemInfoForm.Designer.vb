Partial Class SystemInfoForm
    Inherits ExpandablePanel

    Private InfoTable As System.Windows.Forms.TableLayoutPanel
    Private InfoLabel11 As LabelValueControl
    Private InfoLabel10 As LabelValueControl
    Private InfoLabel2 As LabelValueControl
    Private InfoLabel9 As LabelValueControl
    Private InfoLabel3 As LabelValueControl
    Private InfoLabel8 As LabelValueControl
    Private InfoLabel4 As LabelValueControl
    Private InfoLabel7 As LabelValueControl
    Private InfoLabel5 As LabelValueControl
    Private InstallDateLabel As LabelValueControl
    Private InfoLabel6 As LabelValueControl
    Private InfoLabel1 As LabelValueControl
    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose

    Private Sub InitializeComponent()
        Me.InfoTable = New System.Windows.Forms.TableLayoutPanel()
        Me.InfoLabel10 = New LabelValueControl()
        Me.InfoLabel1 = New LabelValueControl()
        Me.InfoLabel2 = New LabelValueControl()
        Me.InfoLabel3 = New LabelValueControl()
        Me.InfoLabel4 = New LabelValueControl()
        Me.InfoLabel5 = New LabelValueControl()
        Me.InfoLabel11 = New LabelValueControl()
        Me.InfoLabel6 = New LabelValueControl()
        Me.InstallDateLabel = New LabelValueControl()
        Me.InfoLabel7 = New LabelValueControl()
        Me.InfoLabel9 = New LabelValueControl()
        Me.InfoLabel8 = New LabelValueControl()
        Me.InfoTable.SuspendLayout()
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(542, 18)
        Me._headerLabel.Text = [Module].Decode("", 9)
        '
        'InfoTable
        '
        Me.InfoTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTable.ColumnCount = 2
        Me.InfoTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InfoTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InfoTable.Controls.Add(Me.InfoLabel10, 1, 4)
        Me.InfoTable.Controls.Add(Me.InfoLabel1, 0, 0)
        Me.InfoTable.Controls.Add(Me.InfoLabel2, 0, 1)
        Me.InfoTable.Controls.Add(Me.InfoLabel3, 0, 2)
        Me.InfoTable.Controls.Add(Me.InfoLabel4, 0, 3)
        Me.InfoTable.Controls.Add(Me.InfoLabel5, 0, 4)
        Me.InfoTable.Controls.Add(Me.InfoLabel11, 1, 5)
        Me.InfoTable.Controls.Add(Me.InfoLabel6, 0, 5)
        Me.InfoTable.Controls.Add(Me.InstallDateLabel, 1, 0)
        Me.InfoTable.Controls.Add(Me.InfoLabel7, 1, 1)
        Me.InfoTable.Controls.Add(Me.InfoLabel9, 1, 3)
        Me.InfoTable.Controls.Add(Me.InfoLabel8, 1, 2)
        Me.InfoTable.Location = New System.Drawing.Point(-1, 23)
        Me.InfoTable.Name = [Module].Decode("", 9)
        Me.InfoTable.RowCount = 6
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoTable.Size = New System.Drawing.Size(538, 165)
        Me.InfoTable.TabIndex = 16
        '
        'InfoLabel10
        '
        Me.InfoLabel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel10.Location = New System.Drawing.Point(272, 111)
        Me.InfoLabel10.Name = [Module].Decode("", 9)
        Me.InfoLabel10.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel10.TabIndex = 26
        '
        'InfoLabel1
        '
        Me.InfoLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel1.Location = New System.Drawing.Point(3, 3)
        Me.InfoLabel1.Name = [Module].Decode("", 9)
        Me.InfoLabel1.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel1.TabIndex = 13
        '
        'InfoLabel2
        '
        Me.InfoLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel2.Location = New System.Drawing.Point(3, 30)
        Me.InfoLabel2.Name = [Module].Decode("", 9)
        Me.InfoLabel2.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel2.TabIndex = 17
        '
        'InfoLabel3
        '
        Me.InfoLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel3.Location = New System.Drawing.Point(3, 57)
        Me.InfoLabel3.Name = [Module].Decode("", 9)
        Me.InfoLabel3.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel3.TabIndex = 18
        '
        'InfoLabel4
        '
        Me.InfoLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel4.Location = New System.Drawing.Point(3, 84)
        Me.InfoLabel4.Name = [Module].Decode("", 9)
        Me.InfoLabel4.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel4.TabIndex = 19
        '
        'InfoLabel5
        '
        Me.InfoLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel5.Location = New System.Drawing.Point(3, 111)
        Me.InfoLabel5.Name = [Module].Decode("", 9)
        Me.InfoLabel5.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel5.TabIndex = 20
        '
        'InfoLabel11
        '
        Me.InfoLabel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel11.Location = New System.Drawing.Point(272, 138)
        Me.InfoLabel11.Name = [Module].Decode("", 9)
        Me.InfoLabel11.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel11.TabIndex = 27
        '
        'InfoLabel6
        '
        Me.InfoLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel6.Location = New System.Drawing.Point(3, 138)
        Me.InfoLabel6.Name = [Module].Decode("", 9)
        Me.InfoLabel6.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel6.TabIndex = 21
        '
        'InstallDateLabel
        '
        Me.InstallDateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InstallDateLabel.Location = New System.Drawing.Point(272, 3)
        Me.InstallDateLabel.Name = [Module].Decode("", 9)
        Me.InstallDateLabel.Size = New System.Drawing.Size(263, 21)
        Me.InstallDateLabel.TabIndex = 22
        '
        'InfoLabel7
        '
        Me.InfoLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel7.Location = New System.Drawing.Point(272, 30)
        Me.InfoLabel7.Name = [Module].Decode("", 9)
        Me.InfoLabel7.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel7.TabIndex = 23
        '
        'InfoLabel9
        '
        Me.InfoLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel9.Location = New System.Drawing.Point(272, 84)
        Me.InfoLabel9.Name = [Module].Decode("", 9)
        Me.InfoLabel9.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel9.TabIndex = 25
        '
        'InfoLabel8
        '
        Me.InfoLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel8.Location = New System.Drawing.Point(272, 57)
        Me.InfoLabel8.Name = [Module].Decode("", 9)
        Me.InfoLabel8.Size = New System.Drawing.Size(263, 21)
        Me.InfoLabel8.TabIndex = 24
        '
        'SystemInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle([Module].Decode("", 9))
        Me.Controls.Add(Me.InfoTable)
        Me.Name = [Module].Decode("", 9)
        Me.Size = New System.Drawing.Size(540, 189)
        Me.Controls.SetChildIndex(Me.InfoTable, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.InfoTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub 'InitializeComponent
End Class
