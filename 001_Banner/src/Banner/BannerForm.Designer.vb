Namespace Banner
Partial Class BannerForm
    Inherits BannerFormBase

    'Form понад'€зить метод Dispose дл€ очищенн€ списку
    ' компонент.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.RightLabel = New System.Windows.Forms.Label()
        Me.Progress = New UIControls.ProgressCounter()
        Me.HostPanel.SuspendLayout()
        CType(Accessors.GetRootForInit(Me), System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirstPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecondPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TitleBar
        '
        Accessors.GetTitleBarForSize(Me).Size = New System.Drawing.Size(640, 18)
        Accessors.GetTitleBarForText(Me).Text = DirectCast(StringTable.GetFormTitle(), String)
        AddHandler Accessors.GetTitleBarForPaint(Me).Paint, AddressOf Me.TitleBar_Paint
        '
        'HostPanel
        '
        Me.HostPanel.Controls.Add(Me.RightLabel)
        Me.HostPanel.Controls.Add(Me.StatusLabel)
        Me.HostPanel.Controls.Add(Me.Progress)
        Me.HostPanel.Size = New System.Drawing.Size(414, 91)
        AddHandler Me.HostPanel.Paint, AddressOf Me.HostPanel_Paint
        '
        'TopControl
        '
        Accessors.GetTopControlForLocation(Me).Location = New System.Drawing.Point(619, 0)
        '
        'FirstPicture
        '
        Me.FirstPicture.Location = New System.Drawing.Point(601, 0)
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoEllipsis = True
        Me.StatusLabel.Location = New System.Drawing.Point(7, 61)
        Me.StatusLabel.Name = DirectCast(StringTable.GetStatusLabelName(), String)
        Me.StatusLabel.Size = New System.Drawing.Size(284, 13)
        Me.StatusLabel.TabIndex = 11
        Me.StatusLabel.Text = DirectCast(StringTable.GetStatusLabelText(), String)
        '
        'RightLabel
        '
        Me.RightLabel.Location = New System.Drawing.Point(307, 61)
        Me.RightLabel.Name = DirectCast(StringTable.GetRightLabelName(), String)
        Me.RightLabel.Size = New System.Drawing.Size(94, 13)
        Me.RightLabel.TabIndex = 9
        Me.RightLabel.Text = DirectCast(StringTable.GetRightLabelText(), String)
        Me.RightLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(10, 28)
        Me.Progress.Name = DirectCast(StringTable.GetProgressName(), String)
        Me.Progress.Size = New System.Drawing.Size(391, 15)
        Me.Progress.TabIndex = 0
        '
        'BannerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SetBannerSize(New System.Drawing.Size(414, 91))
        Me.Name = DirectCast(StringTable.GetFormName(), String)
        Me.Text = DirectCast(StringTable.GetFormTitle(), String)
        Me.HostPanel.ResumeLayout(False)
        CType(Accessors.GetRootForEnd(Me), System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirstPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecondPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
