Partial Class InfoForm
    Inherits BaseForm

    ''' <summary>
    ''' Used to release any external resources.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Method for designer support - do not pass with code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.smartButton = New System.Windows.Forms.LinkLabel()
        Me.additionalSettingsPanel = New LinkListPanel2()
        Me.viewShowSystemTrayIconToolbarButton = New SettingCheckBox()
        Me.allowDiagnosticsWindowToAppearPanel = New LinkListPanel2()
        Me.runDiagnosticsOnLaunchToolbarButton = New SettingCheckBox()
        Me.showToolbarsDetailsPanel = New LinkListPanel2()
        Me.viewShowToolbarDetailsToolbarButton = New SettingCheckBox()
        Me.toolbarsListPanel = New LinkListPanel2()
        Me.viewShowSmallButtonsToolbarButton = New SettingCheckBox()
        Me.mainPanel.SuspendLayout()
        CType(Me.buttonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'titlePanel
        '
        Me.titlePanel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.titlePanel.Size = New System.Drawing.Size(764, 22)
        Me.titlePanel.Text = ""
        '
        'mainPanel
        '
        Me.mainPanel.Controls.Add(Me.additionalSettingsPanel)
        Me.mainPanel.Controls.Add(Me.viewShowSystemTrayIconToolbarButton)
        Me.mainPanel.Controls.Add(Me.allowDiagnosticsWindowToAppearPanel)
        Me.mainPanel.Controls.Add(Me.runDiagnosticsOnLaunchToolbarButton)
        Me.mainPanel.Controls.Add(Me.showToolbarsDetailsPanel)
        Me.mainPanel.Controls.Add(Me.viewShowToolbarDetailsToolbarButton)
        Me.mainPanel.Controls.Add(Me.smartButton)
        Me.mainPanel.Controls.Add(Me.toolbarsListPanel)
        Me.mainPanel.Controls.Add(Me.viewShowSmallButtonsToolbarButton)
        Me.mainPanel.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.mainPanel.Size = New System.Drawing.Size(764, 459)
        '
        'buttonPanel
        '
        Me.buttonPanel.Location = New System.Drawing.Point(736, 0)
        Me.buttonPanel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(712, 0)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnCancel.Visible = False
        '
        'bottomPanel
        '
        Me.bottomPanel.Location = New System.Drawing.Point(0, 525)
        Me.bottomPanel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.bottomPanel.Size = New System.Drawing.Size(764, 6)
        '
        'leftPanel
        '
        Me.leftPanel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.leftPanel.Size = New System.Drawing.Size(7, 504)
        '
        'rightPanel
        '
        Me.rightPanel.Location = New System.Drawing.Point(757, 22)
        Me.rightPanel.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.rightPanel.Size = New System.Drawing.Size(7, 504)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(688, 0)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        '
        'smartButton
        '
        Me.smartButton.AutoSize = True
        Me.smartButton.Location = New System.Drawing.Point(352, 432)
        Me.smartButton.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.smartButton.Name = ""
        Me.smartButton.Size = New System.Drawing.Size(43, 17)
        Me.smartButton.TabIndex = 2
        Me.smartButton.TabStop = True
        Me.smartButton.Text = ""
        AddHandler Me.smartButton.LinkClicked, AddressOf Me.smartButton_LinkClicked
        '
        'toolbarsListPanel
        '
        Me.toolbarsListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.toolbarsListPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.toolbarsListPanel.Location = New System.Drawing.Point(15, 65)
        Me.toolbarsListPanel.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.toolbarsListPanel.Name = ""
        Me.toolbarsListPanel.Size = New System.Drawing.Size(732, 53)
        Me.toolbarsListPanel.TabIndex = 1
        Me.toolbarsListPanel.Source = Nothing
        '
        'viewShowSmallButtonsToolbarButton
        '
        Me.viewShowSmallButtonsToolbarButton.AutoSize = True
        Me.viewShowSmallButtonsToolbarButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.viewShowSmallButtonsToolbarButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.viewShowSmallButtonsToolbarButton.IsLoading = False
        Me.viewShowSmallButtonsToolbarButton.Location = New System.Drawing.Point(20, 37)
        Me.viewShowSmallButtonsToolbarButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.viewShowSmallButtonsToolbarButton.Name = ""
        Me.viewShowSmallButtonsToolbarButton.Size = New System.Drawing.Size(155, 21)
        Me.viewShowSmallButtonsToolbarButton.TabIndex = 0
        Me.viewShowSmallButtonsToolbarButton.Text = ""
        Me.viewShowSmallButtonsToolbarButton.Setting = Nothing
        Me.viewShowSmallButtonsToolbarButton.UseVisualStyleBackColor = True
        '
        'showToolbarsDetailsPanel
        '
        Me.showToolbarsDetailsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.showToolbarsDetailsPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.showToolbarsDetailsPanel.Location = New System.Drawing.Point(15, 155)
        Me.showToolbarsDetailsPanel.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.showToolbarsDetailsPanel.Name = ""
        Me.showToolbarsDetailsPanel.Size = New System.Drawing.Size(732, 54)
        Me.showToolbarsDetailsPanel.TabIndex = 4
        Me.showToolbarsDetailsPanel.Source = Nothing
        '
        'viewShowToolbarDetailsToolbarButton
        '
        Me.viewShowToolbarDetailsToolbarButton.AutoSize = True
        Me.viewShowToolbarDetailsToolbarButton.BackColor = System.Drawing.Color.Transparent
        Me.viewShowToolbarDetailsToolbarButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.viewShowToolbarDetailsToolbarButton.IsLoading = False
        Me.viewShowToolbarDetailsToolbarButton.Location = New System.Drawing.Point(20, 127)
        Me.viewShowToolbarDetailsToolbarButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.viewShowToolbarDetailsToolbarButton.Name = ""
        Me.viewShowToolbarDetailsToolbarButton.Size = New System.Drawing.Size(155, 21)
        Me.viewShowToolbarDetailsToolbarButton.TabIndex = 3
        Me.viewShowToolbarDetailsToolbarButton.Text = ""
        Me.viewShowToolbarDetailsToolbarButton.Setting = Nothing
        Me.viewShowToolbarDetailsToolbarButton.UseVisualStyleBackColor = True
        '
        'viewShowSystemTrayIconToolbarButton
        '
        Me.viewShowSystemTrayIconToolbarButton.AutoSize = True
        Me.viewShowSystemTrayIconToolbarButton.BackColor = System.Drawing.Color.Transparent
        Me.viewShowSystemTrayIconToolbarButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.viewShowSystemTrayIconToolbarButton.IsLoading = False
        Me.viewShowSystemTrayIconToolbarButton.Location = New System.Drawing.Point(20, 311)
        Me.viewShowSystemTrayIconToolbarButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.viewShowSystemTrayIconToolbarButton.Name = ""
        Me.viewShowSystemTrayIconToolbarButton.Size = New System.Drawing.Size(155, 21)
        Me.viewShowSystemTrayIconToolbarButton.TabIndex = 7
        Me.viewShowSystemTrayIconToolbarButton.Text = ""
        Me.viewShowSystemTrayIconToolbarButton.Setting = Nothing
        Me.viewShowSystemTrayIconToolbarButton.UseVisualStyleBackColor = True
        '
        'allowDiagnosticsWindowToAppearPanel
        '
        Me.allowDiagnosticsWindowToAppearPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.allowDiagnosticsWindowToAppearPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.allowDiagnosticsWindowToAppearPanel.Location = New System.Drawing.Point(15, 246)
        Me.allowDiagnosticsWindowToAppearPanel.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.allowDiagnosticsWindowToAppearPanel.Name = ""
        Me.allowDiagnosticsWindowToAppearPanel.Size = New System.Drawing.Size(732, 56)
        Me.allowDiagnosticsWindowToAppearPanel.TabIndex = 6
        Me.allowDiagnosticsWindowToAppearPanel.Source = Nothing
        '
        'runDiagnosticsOnLaunchToolbarButton
        '
        Me.runDiagnosticsOnLaunchToolbarButton.AutoSize = True
        Me.runDiagnosticsOnLaunchToolbarButton.BackColor = System.Drawing.Color.Transparent
        Me.runDiagnosticsOnLaunchToolbarButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.runDiagnosticsOnLaunchToolbarButton.IsLoading = False
        Me.runDiagnosticsOnLaunchToolbarButton.Location = New System.Drawing.Point(20, 218)
        Me.runDiagnosticsOnLaunchToolbarButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.runDiagnosticsOnLaunchToolbarButton.Name = ""
        Me.runDiagnosticsOnLaunchToolbarButton.Size = New System.Drawing.Size(155, 21)
        Me.runDiagnosticsOnLaunchToolbarButton.TabIndex = 5
        Me.runDiagnosticsOnLaunchToolbarButton.Text = ""
        Me.runDiagnosticsOnLaunchToolbarButton.Setting = Nothing
        Me.runDiagnosticsOnLaunchToolbarButton.UseVisualStyleBackColor = True
        '
        'additionalSettingsPanel
        '
        Me.additionalSettingsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.additionalSettingsPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.additionalSettingsPanel.Location = New System.Drawing.Point(15, 339)
        Me.additionalSettingsPanel.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.additionalSettingsPanel.Name = ""
        Me.additionalSettingsPanel.Size = New System.Drawing.Size(732, 59)
        Me.additionalSettingsPanel.TabIndex = 8
        Me.additionalSettingsPanel.Source = Nothing
        '
        'InfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.ClientSize = New System.Drawing.Size(764, 459)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = ""
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ""
        Me.mainPanel.ResumeLayout(False)
        Me.mainPanel.PerformLayout()
        CType(Me.buttonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private smartButton As System.Windows.Forms.LinkLabel
    Private toolbarsListPanel As LinkListPanel2
    Private viewShowSmallButtonsToolbarButton As SettingCheckBox
    Private additionalSettingsPanel As LinkListPanel2
    Private viewShowSystemTrayIconToolbarButton As SettingCheckBox
    Private allowDiagnosticsWindowToAppearPanel As LinkListPanel2
    Private runDiagnosticsOnLaunchToolbarButton As SettingCheckBox
    Private showToolbarsDetailsPanel As LinkListPanel2
    Private viewShowToolbarDetailsToolbarButton As SettingCheckBox
End Class
