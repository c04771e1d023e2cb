Partial Class OptionsPanel
   Inherits ExpandablePanel

#Region " Windows Form Designer generated code "

   Private chkAutoStart As SettingCheckBox
   Private chkStartup As SettingCheckBox
   Private chkTray As SettingCheckBox
   Private chkSound As SettingCheckBox
   Private chkTheme As SettingCheckBox
   Private chkColor As SettingCheckBox

   Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

      If disposing Then

         If Not (Me.components Is Nothing) Then
            Me.components.Dispose()
         End If

      End If

      MyBase.Dispose(disposing)

   End Sub

   ''' <summary>
   ''' Required method for Designer support - do not modify
   ''' the contents of this method with the code editor.
   ''' </summary>
   Private Sub InitializeComponent()
      Me.chkAutoStart = New SettingCheckBox()
      Me.chkStartup = New SettingCheckBox()
      Me.chkTray = New SettingCheckBox()
      Me.chkSound = New SettingCheckBox()
      Me.chkTheme = New SettingCheckBox()
      Me.chkColor = New SettingCheckBox()
      Me.SuspendLayout()
      '
      '_headerLabel
      '
      Me._headerLabel.Size = New System.Drawing.Size(528, 18)
      Me._headerLabel.Text = "Options"
      '
      'chkAutoStart
      '
      Me.chkAutoStart.AutoSize = True
      Me.chkAutoStart.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
      Me.chkAutoStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkAutoStart.IsLoading = False
      Me.chkAutoStart.Location = New System.Drawing.Point(15, 30)
      Me.chkAutoStart.Name = "chkAutoStart"
      Me.chkAutoStart.Size = New System.Drawing.Size(121, 17)
      Me.chkAutoStart.TabIndex = 6
      Me.chkAutoStart.Text = "Auto start"
      Me.chkAutoStart.Setting = Nothing
      Me.chkAutoStart.UseVisualStyleBackColor = True
      '
      'chkStartup
      '
      Me.chkStartup.AutoSize = True
      Me.chkStartup.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
      Me.chkStartup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkStartup.IsLoading = False
      Me.chkStartup.Location = New System.Drawing.Point(15, 53)
      Me.chkStartup.Name = "chkStartup"
      Me.chkStartup.Size = New System.Drawing.Size(121, 17)
      Me.chkStartup.TabIndex = 7
      Me.chkStartup.Text = "Startup"
      Me.chkStartup.Setting = Nothing
      Me.chkStartup.UseVisualStyleBackColor = True
      '
      'chkTray
      '
      Me.chkTray.AutoSize = True
      Me.chkTray.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
      Me.chkTray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkTray.IsLoading = False
      Me.chkTray.Location = New System.Drawing.Point(15, 76)
      Me.chkTray.Name = "chkTray"
      Me.chkTray.Size = New System.Drawing.Size(121, 17)
      Me.chkTray.TabIndex = 8
      Me.chkTray.Text = "Tray icon"
      Me.chkTray.Setting = Nothing
      Me.chkTray.UseVisualStyleBackColor = True
      '
      'chkSound
      '
      Me.chkSound.AutoSize = True
      Me.chkSound.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
      Me.chkSound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkSound.IsLoading = False
      Me.chkSound.Location = New System.Drawing.Point(300, 30)
      Me.chkSound.Name = "chkSound"
      Me.chkSound.Size = New System.Drawing.Size(121, 17)
      Me.chkSound.TabIndex = 9
      Me.chkSound.Text = "Sounds"
      Me.chkSound.Setting = Nothing
      Me.chkSound.UseVisualStyleBackColor = True
      '
      'chkTheme
      '
      Me.chkTheme.AutoSize = True
      Me.chkTheme.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
      Me.chkTheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkTheme.IsLoading = False
      Me.chkTheme.Location = New System.Drawing.Point(300, 53)
      Me.chkTheme.Name = "chkTheme"
      Me.chkTheme.Size = New System.Drawing.Size(121, 17)
      Me.chkTheme.TabIndex = 10
      Me.chkTheme.Text = "Theme"
      Me.chkTheme.Setting = Nothing
      Me.chkTheme.UseVisualStyleBackColor = True
      '
      'chkColor
      '
      Me.chkColor.AutoSize = True
      Me.chkColor.BackColor = System.Drawing.Color.FromArgb(48, 60, 84)
      Me.chkColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.chkColor.IsLoading = False
      Me.chkColor.Location = New System.Drawing.Point(300, 76)
      Me.chkColor.Name = "chkColor"
      Me.chkColor.Size = New System.Drawing.Size(121, 17)
      Me.chkColor.TabIndex = 11
      Me.chkColor.Text = "Colors"
      Me.chkColor.Setting = Nothing
      Me.chkColor.UseVisualStyleBackColor = True
      '
      'OptionsPanel
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.SetTitle("Options")
      Me.Controls.Add(Me.chkColor)
      Me.Controls.Add(Me.chkSound)
      Me.Controls.Add(Me.chkTheme)
      Me.Controls.Add(Me.chkAutoStart)
      Me.Controls.Add(Me.chkStartup)
      Me.Controls.Add(Me.chkTray)
      Me.Name = "OptionsPanel"
      Me.Size = New System.Drawing.Size(526, 108)
      Me.Controls.SetChildIndex(Me.chkTray, 0)
      Me.Controls.SetChildIndex(Me.chkStartup, 0)
      Me.Controls.SetChildIndex(Me.chkAutoStart, 0)
      Me.Controls.SetChildIndex(Me.chkTheme, 0)
      Me.Controls.SetChildIndex(Me.chkSound, 0)
      Me.Controls.SetChildIndex(Me._headerLabel, 0)
      Me.Controls.SetChildIndex(Me.chkColor, 0)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub

   Private components As System.ComponentModel.IContainer = Nothing

#End Region

End Class
