Partial Class ChoicePanel2
    Inherits ExpandablePanel

    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Vzhled a prvky prostredi"

    Private Sub InitializeComponent()
        Me._cbActive = New SettingCheckBox
        Me._cbIdle = New SettingCheckBox
        Me._lActivitySetup = New IconLinkLabel
        Me._cbCPUFrequency = New SettingCheckBox
        Me._cbCPUVoltage = New SettingCheckBox
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(490, 18)
        Me._headerLabel.Text = "ACPIoperations"
        '
        '_cbActive
        '
        Me._cbActive.AutoSize = True
        Me._cbActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbActive.Location = New System.Drawing.Point(15, 30)
        Me._cbActive.Name = "_cbActive"
        Me._cbActive.Size = New System.Drawing.Size(121, 17)
        Me._cbActive.TabIndex = 1
        Me._cbActive.Text = "Active"
        Me._cbActive.Setting = Nothing
        Me._cbActive.UseVisualStyleBackColor = True
        '
        '_cbIdle
        '
        Me._cbIdle.AutoSize = True
        Me._cbIdle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbIdle.Location = New System.Drawing.Point(15, 55)
        Me._cbIdle.Name = "_cbIdle"
        Me._cbIdle.Size = New System.Drawing.Size(121, 17)
        Me._cbIdle.TabIndex = 2
        Me._cbIdle.Text = "Idle"
        Me._cbIdle.Setting = Nothing
        Me._cbIdle.UseVisualStyleBackColor = True
        '
        '_lActivitySetup
        '
        Me._lActivitySetup.AutoSize = True
        Me._lActivitySetup.Location = New System.Drawing.Point(297, 85)
        Me._lActivitySetup.Name = "_lActivitySetup"
        Me._lActivitySetup.Size = New System.Drawing.Size(150, 13)
        Me._lActivitySetup.TabIndex = 3
        Me._lActivitySetup.TabStop = True
        Me._lActivitySetup.Text = "CPU Frequency && Voltage"
        Me._lActivitySetup.LinkAction = Nothing
        '
        '_cbCPUFrequency
        '
        Me._cbCPUFrequency.AutoSize = True
        Me._cbCPUFrequency.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbCPUFrequency.Location = New System.Drawing.Point(300, 30)
        Me._cbCPUFrequency.Name = "_cbCPUFrequency"
        Me._cbCPUFrequency.Size = New System.Drawing.Size(121, 17)
        Me._cbCPUFrequency.TabIndex = 4
        Me._cbCPUFrequency.Text = "Frequency"
        Me._cbCPUFrequency.Setting = Nothing
        Me._cbCPUFrequency.UseVisualStyleBackColor = True
        '
        '_cbCPUVoltage
        '
        Me._cbCPUVoltage.AutoSize = True
        Me._cbCPUVoltage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbCPUVoltage.Location = New System.Drawing.Point(300, 55)
        Me._cbCPUVoltage.Name = "_cbCPUVoltage"
        Me._cbCPUVoltage.Size = New System.Drawing.Size(121, 17)
        Me._cbCPUVoltage.TabIndex = 5
        Me._cbCPUVoltage.Text = "Voltage"
        Me._cbCPUVoltage.Setting = Nothing
        Me._cbCPUVoltage.UseVisualStyleBackColor = True
        '
        'ChoicePanel2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("ACPIoperations")
        Me.Controls.Add(Me._cbActive)
        Me.Controls.Add(Me._cbCPUVoltage)
        Me.Controls.Add(Me._cbCPUFrequency)
        Me.Controls.Add(Me._cbIdle)
        Me.Controls.Add(Me._lActivitySetup)
        Me.Name = "g9"
        Me.Size = New System.Drawing.Size(488, 109)
        Me.Controls.SetChildIndex(Me._lActivitySetup, 0)
        Me.Controls.SetChildIndex(Me._cbIdle, 0)
        Me.Controls.SetChildIndex(Me._cbCPUFrequency, 0)
        Me.Controls.SetChildIndex(Me._cbCPUVoltage, 0)
        Me.Controls.SetChildIndex(Me._cbActive, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private _cbActive As SettingCheckBox
    Private _cbIdle As SettingCheckBox
    Private _lActivitySetup As IconLinkLabel
    Private _cbCPUFrequency As SettingCheckBox
    Private _cbCPUVoltage As SettingCheckBox
#End Region
End Class
