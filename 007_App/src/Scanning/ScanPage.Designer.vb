Namespace Scanning
    Partial Class ScanPage
        Inherits ScanPanels2.ScanPanel(Of ShellExtensionScan)

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer
        Private _Dropper As FolderPicker.Slider
        Private _ClearAllItem As FolderPicker.LinkCaption
        Private _ReadSettingsItem As FolderPicker.LinkCaption
        Private _HDDActivityIcon As Configuration.ActivityRadar
        Private _AdditionalItemsLabel As System.Windows.Forms.LinkLabel

        Private Sub InitializeComponent()
            Me._Dropper = New FolderPicker.Slider()
            Me._ClearAllItem = New FolderPicker.LinkCaption()
            Me._ReadSettingsItem = New FolderPicker.LinkCaption()
            Me._HDDActivityIcon = New Configuration.ActivityRadar()
            Me._AdditionalItemsLabel = New System.Windows.Forms.LinkLabel()
            Me.SuspendLayout()
            '
            '_lblHeader
            '
            Me._lblHeader.Location = New System.Drawing.Point(0, 0)
            Me._lblHeader.Size = New System.Drawing.Size(528, 18)
            Me._lblHeader.Text = UI.Labels.OptimizationAndTailoring
            '
            '_dropper
            '
            Me._Dropper.BasePaddingLeft = 0
            Me._Dropper.BasePaddingRight = 0
            Me._Dropper.EndTextPaddingRight = 15
            Me._Dropper.ExpandedTextPaddingLeft = 30
            Me._Dropper.Location = New System.Drawing.Point(0, 53)
            Me._Dropper.Name = "_dropper"
            Me._Dropper.Size = New System.Drawing.Size(522, 341)
            Me._Dropper.TabIndex = 6
            Me._Dropper.UpdatetextPaddingLeft = 0
            '
            '_clearAllItem
            '
            Me._ClearAllItem.BackColor = System.Drawing.Color.Transparent
            Me._ClearAllItem.Enabled = False
            Me._ClearAllItem.LinkColor = System.Drawing.Color.Yellow
            Me._ClearAllItem.Location = New System.Drawing.Point(211, 28)
            Me._ClearAllItem.Name = "_clearAllItem"
            Me._ClearAllItem.Size = New System.Drawing.Size(210, 13)
            Me._ClearAllItem.TabIndex = 27
            Me._ClearAllItem.TabStop = True
            Me._ClearAllItem.Text = UI.Labels.AllToRecommended
            Me._ClearAllItem.Item = Nothing
            '
            '_readSettingsItem
            '
            Me._ReadSettingsItem.AutoSize = True
            Me._ReadSettingsItem.BackColor = System.Drawing.Color.Transparent
            Me._ReadSettingsItem.LinkColor = System.Drawing.Color.Yellow
            Me._ReadSettingsItem.Location = New System.Drawing.Point(15, 28)
            Me._ReadSettingsItem.Name = "_readSettingsItem"
            Me._ReadSettingsItem.Size = New System.Drawing.Size(57, 13)
            Me._ReadSettingsItem.TabIndex = 26
            Me._ReadSettingsItem.TabStop = True
            Me._ReadSettingsItem.Text = UI.Labels.Rescan
            Me._ReadSettingsItem.Item = Nothing
            '
            '_hddActivityIcon
            '
            Me._HDDActivityIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me._HDDActivityIcon.BackColor = System.Drawing.Color.Transparent
            Me._HDDActivityIcon.DoubleBuffered = False
            Me._HDDActivityIcon.Location = New System.Drawing.Point(442, 60)
            Me._HDDActivityIcon.Name = "_hddActivityIcon"
            Me._HDDActivityIcon.Size = New System.Drawing.Size(80, 80)
            Me._HDDActivityIcon.TabIndex = 28
            '
            '_lbl
            '
            Me._AdditionalItemsLabel.AutoSize = True
            Me._AdditionalItemsLabel.Location = New System.Drawing.Point(99, 28)
            Me._AdditionalItemsLabel.Name = "_lbl"
            Me._AdditionalItemsLabel.Size = New System.Drawing.Size(43, 13)
            Me._AdditionalItemsLabel.TabIndex = 29
            Me._AdditionalItemsLabel.TabStop = True
            Me._AdditionalItemsLabel.Text = UI.Labels.AdditionalItems

            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)


            Me.SetTitle(UI.Labels.OptimizationAndTailoring)
            Me.Controls.Add(Me._AdditionalItemsLabel)
            Me.Controls.Add(Me._HDDActivityIcon)
            Me.Controls.Add(Me._ClearAllItem)
            Me.Controls.Add(Me._ReadSettingsItem)
            Me.Controls.Add(Me._Dropper)
            Me.Name = "_ctlShellExtending"
            Me.Size = New System.Drawing.Size(526, 397)
            Me.Controls.SetChildIndex(Me._Dropper, 0)
            Me.Controls.SetChildIndex(Me._lblHeader, 0)
            Me.Controls.SetChildIndex(Me._ReadSettingsItem, 0)
            Me.Controls.SetChildIndex(Me._ClearAllItem, 0)
            Me.Controls.SetChildIndex(Me._HDDActivityIcon, 0)
            Me.Controls.SetChildIndex(Me._AdditionalItemsLabel, 0)

            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

    End Class
End Namespace
