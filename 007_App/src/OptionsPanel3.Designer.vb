Partial Public Class OptionsPanel3

#Region "Контролы"

#Region "Компоненты"

    Private TopLine As SettingCheckBox

    Private DownLine As SettingCheckBox

    Private BuferPanel As FolderPathControl

#End Region

#End Region

    Private components As System.ComponentModel.IContainer = Nothing

#Region "Освобождение ресурсов"

    ''' <summary>
    '''     Освобождение
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not Me.components Is Nothing) Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Private Sub InitializeComponent()

        Me.TopLine = New SettingCheckBox
        Me.DownLine = New SettingCheckBox
        Me.BuferPanel = New FolderPathControl
        Me.SuspendLayout()
        '
        '_headerLabel
        '
        Me._headerLabel.Size = New System.Drawing.Size(528, 18)
        Me._headerLabel.Text = "buferwrappanel1"
        '
        'TopLine
        '
        Me.TopLine.AutoSize = True
        Me.TopLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TopLine.Location = New System.Drawing.Point(30, 30)
        Me.TopLine.Name = "TopLine"
        Me.TopLine.Size = New System.Drawing.Size(121, 17)
        Me.TopLine.TabIndex = 1
        Me.TopLine.Text = "панель1"
        Me.TopLine.Setting = Nothing
        Me.TopLine.UseVisualStyleBackColor = True
        '
        'DownLine
        '
        Me.DownLine.AutoSize = True
        Me.DownLine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DownLine.Location = New System.Drawing.Point(300, 30)
        Me.DownLine.Name = "DownLine"
        Me.DownLine.Size = New System.Drawing.Size(121, 17)
        Me.DownLine.TabIndex = 2
        Me.DownLine.Text = "панель2"
        Me.DownLine.Setting = Nothing
        Me.DownLine.UseVisualStyleBackColor = True
        '
        'BuferPanel
        '
        Me.BuferPanel.LabelText = "buferpanel"
        Me.BuferPanel.SelectedPath = "buferpanel1"
        Me.BuferPanel.Location = New System.Drawing.Point(25, 53)
        Me.BuferPanel.Name = "BuferPanel"
        Me.BuferPanel.Size = New System.Drawing.Size(498, 30)
        Me.BuferPanel.TabIndex = 3
        Me.BuferPanel.Model = Nothing
        '
        'BuferWrapPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.SetTitle("")
        Me.Controls.Add(Me.TopLine)
        Me.Controls.Add(Me.DownLine)
        Me.Controls.Add(Me.BuferPanel)
        Me.Name = "BuferWrapPanel"
        Me.Size = New System.Drawing.Size(526, 92)
        Me.Controls.SetChildIndex(Me.BuferPanel, 0)
        Me.Controls.SetChildIndex(Me.DownLine, 0)
        Me.Controls.SetChildIndex(Me.TopLine, 0)
        Me.Controls.SetChildIndex(Me._headerLabel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
