Partial Class FourOptionPanel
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
        Me._cbActiveState = New SettingCheckBox
        Me._cbInactiveState = New SettingCheckBox
        Me._cbSuspendState = New SettingCheckBox
        Me._cbWakeUpState = New SettingCheckBox
        Me._lActivityPartitions = New IconLinkLabel
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = "PMoperations"
        '
        '_cbActiveState
        '
        Me._cbActiveState.AutoSize = True
        Me._cbActiveState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbActiveState.Location = New System.Drawing.Point(15, 31)
        Me._cbActiveState.Name = "_cbActiveState"
        Me._cbActiveState.Size = New System.Drawing.Size(121, 17)
        Me._cbActiveState.TabIndex = 1
        Me._cbActiveState.Text = "Active state"
        Me._cbActiveState.Setting = Nothing
        Me._cbActiveState.UseVisualStyleBackColor = True
        '
        '_cbInactiveState
        '
        Me._cbInactiveState.AutoSize = True
        Me._cbInactiveState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbInactiveState.Location = New System.Drawing.Point(15, 54)
        Me._cbInactiveState.Name = "_cbInactiveState"
        Me._cbInactiveState.Size = New System.Drawing.Size(121, 17)
        Me._cbInactiveState.TabIndex = 2
        Me._cbInactiveState.Text = "Inactive state"
        Me._cbInactiveState.Setting = Nothing
        Me._cbInactiveState.UseVisualStyleBackColor = True
        '
        '_cbSuspendState
        '
        Me._cbSuspendState.AutoSize = True
        Me._cbSuspendState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbSuspendState.Location = New System.Drawing.Point(300, 31)
        Me._cbSuspendState.Name = "_cbSuspendState"
        Me._cbSuspendState.Size = New System.Drawing.Size(121, 17)
        Me._cbSuspendState.TabIndex = 3
        Me._cbSuspendState.Text = "Suspend to disk"
        Me._cbSuspendState.Setting = Nothing
        Me._cbSuspendState.UseVisualStyleBackColor = True
        '
        '_cbWakeUpState
        '
        Me._cbWakeUpState.AutoSize = True
        Me._cbWakeUpState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._cbWakeUpState.Location = New System.Drawing.Point(300, 54)
        Me._cbWakeUpState.Name = "_cbWakeUpState"
        Me._cbWakeUpState.Size = New System.Drawing.Size(121, 17)
        Me._cbWakeUpState.TabIndex = 4
        Me._cbWakeUpState.Text = "Wake up from standby"
        Me._cbWakeUpState.Setting = Nothing
        Me._cbWakeUpState.UseVisualStyleBackColor = True
        '
        '_lActivityPartitions
        '
        Me._lActivityPartitions.AutoSize = True
        Me._lActivityPartitions.Location = New System.Drawing.Point(297, 86)
        Me._lActivityPartitions.Name = "_lActivityPartitions"
        Me._lActivityPartitions.Size = New System.Drawing.Size(150, 13)
        Me._lActivityPartitions.TabIndex = 5
        Me._lActivityPartitions.TabStop = True
        Me._lActivityPartitions.Text = "Define disk activity partitions"
        Me._lActivityPartitions.LinkAction = Nothing
        '
        'FourOptionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("PMoperations")
        Me.Controls.Add(Me._cbActiveState)
        Me.Controls.Add(Me._lActivityPartitions)
        Me.Controls.Add(Me._cbWakeUpState)
        Me.Controls.Add(Me._cbInactiveState)
        Me.Controls.Add(Me._cbSuspendState)
        Me.Name = "oz"
        Me.Size = New System.Drawing.Size(526, 109)
        Me.Controls.SetChildIndex(Me._cbSuspendState, 0)
        Me.Controls.SetChildIndex(Me._cbInactiveState, 0)
        Me.Controls.SetChildIndex(Me._cbWakeUpState, 0)
        Me.Controls.SetChildIndex(Me._lActivityPartitions, 0)
        Me.Controls.SetChildIndex(Me._cbActiveState, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private _cbActiveState As SettingCheckBox
    Private _cbInactiveState As SettingCheckBox
    Private _cbSuspendState As SettingCheckBox
    Private _cbWakeUpState As SettingCheckBox
    Private _lActivityPartitions As IconLinkLabel
#End Region


End Class
