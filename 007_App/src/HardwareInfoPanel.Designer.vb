Partial Class HardwareInfoPanel
    Inherits ExpandablePanel
    Private WithEvents InfoLayout As System.Windows.Forms.TableLayoutPanel
    Private WithEvents InfoItem1 As LabelValueControl
    Private WithEvents InfoItem2 As LabelValueControl
    Private WithEvents InfoItem3 As LabelValueControl
    Private WithEvents InfoItem4 As LabelValueControl
    Private WithEvents InfoItem5 As LabelValueControl
    Private WithEvents InfoItem6 As LabelValueControl
    Private WithEvents InfoItem7 As LabelValueControl
    Private WithEvents InfoItem8 As LabelValueControl
    Private WithEvents InfoItem9 As LabelValueControl

    ''' Clean up any resources being used.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Dim stringKey As Integer = 5
        Me.InfoLayout = New System.Windows.Forms.TableLayoutPanel
        Me.InfoItem1 = New LabelValueControl
        Me.InfoItem2 = New LabelValueControl
        Me.InfoItem3 = New LabelValueControl
        Me.InfoItem4 = New LabelValueControl
        Me.InfoItem5 = New LabelValueControl
        Me.InfoItem6 = New LabelValueControl
        Me.InfoItem7 = New LabelValueControl
        Me.InfoItem8 = New LabelValueControl
        Me.InfoItem9 = New LabelValueControl
        Me.InfoLayout.SuspendLayout()
        Me.SuspendLayout()
        Me._headerLabel.Location = New System.Drawing.Point(0, 0)
        Me._headerLabel.Size = New System.Drawing.Size(546, 18)
        Me._headerLabel.Text = Decode("", stringKey)
        Me.InfoLayout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLayout.ColumnCount = 2
        Me.InfoLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InfoLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.InfoLayout.Controls.Add(Me.InfoItem1, 0, 0)
        Me.InfoLayout.Controls.Add(Me.InfoItem2, 0, 1)
        Me.InfoLayout.Controls.Add(Me.InfoItem3, 0, 2)
        Me.InfoLayout.Controls.Add(Me.InfoItem4, 0, 3)
        Me.InfoLayout.Controls.Add(Me.InfoItem5, 0, 4)
        Me.InfoLayout.Controls.Add(Me.InfoItem6, 1, 0)
        Me.InfoLayout.Controls.Add(Me.InfoItem7, 1, 1)
        Me.InfoLayout.Controls.Add(Me.InfoItem8, 1, 2)
        Me.InfoLayout.Controls.Add(Me.InfoItem9, 1, 3)
        Me.InfoLayout.Location = New System.Drawing.Point(2, 22)
        Me.InfoLayout.Name = Decode("", stringKey)
        Me.InfoLayout.RowCount = 5
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.InfoLayout.Size = New System.Drawing.Size(539, 135)
        Me.InfoLayout.TabIndex = 17
        Me.InfoItem1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem1.Location = New System.Drawing.Point(3, 3)
        Me.InfoItem1.Name = Decode("", stringKey)
        Me.InfoItem1.Size = New System.Drawing.Size(263, 21)
        Me.InfoItem1.TabIndex = 13
        Me.InfoItem2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem2.Location = New System.Drawing.Point(3, 30)
        Me.InfoItem2.Name = Decode("", stringKey)
        Me.InfoItem2.Size = New System.Drawing.Size(263, 21)
        Me.InfoItem2.TabIndex = 17
        Me.InfoItem3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem3.Location = New System.Drawing.Point(3, 57)
        Me.InfoItem3.Name = Decode("", stringKey)
        Me.InfoItem3.Size = New System.Drawing.Size(263, 21)
        Me.InfoItem3.TabIndex = 18
        Me.InfoItem4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem4.Location = New System.Drawing.Point(3, 84)
        Me.InfoItem4.Name = Decode("", stringKey)
        Me.InfoItem4.Size = New System.Drawing.Size(263, 21)
        Me.InfoItem4.TabIndex = 19
        Me.InfoItem5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem5.Location = New System.Drawing.Point(3, 111)
        Me.InfoItem5.Name = Decode("", stringKey)
        Me.InfoItem5.Size = New System.Drawing.Size(263, 21)
        Me.InfoItem5.TabIndex = 20
        Me.InfoItem6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem6.Location = New System.Drawing.Point(272, 3)
        Me.InfoItem6.Name = Decode("", stringKey)
        Me.InfoItem6.Size = New System.Drawing.Size(264, 21)
        Me.InfoItem6.TabIndex = 21
        Me.InfoItem7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem7.Location = New System.Drawing.Point(272, 30)
        Me.InfoItem7.Name = Decode("", stringKey)
        Me.InfoItem7.Size = New System.Drawing.Size(264, 21)
        Me.InfoItem7.TabIndex = 22
        Me.InfoItem8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem8.Location = New System.Drawing.Point(272, 57)
        Me.InfoItem8.Name = Decode("", stringKey)
        Me.InfoItem8.Size = New System.Drawing.Size(264, 21)
        Me.InfoItem8.TabIndex = 23
        Me.InfoItem9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoItem9.Location = New System.Drawing.Point(272, 84)
        Me.InfoItem9.Name = Decode("", stringKey)
        Me.InfoItem9.Size = New System.Drawing.Size(264, 21)
        Me.InfoItem9.TabIndex = 24
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle(Decode("", stringKey))
        Me.Controls.Add(Me.InfoLayout)
        Me.Name = Decode("", stringKey)
        Me.Size = New System.Drawing.Size(544, 159)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.Controls.SetChildIndex(Me.InfoLayout, 0)
        Me.InfoLayout.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
