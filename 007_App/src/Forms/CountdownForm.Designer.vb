Namespace Forms
Partial Class CountdownForm
    Inherits __n6b86b273ff34fce19d6b804e.BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container = Nothing
    Private cancelLink As System.Windows.Forms.LinkLabel
    Private countDownTimer As System.Windows.Forms.Timer
    Private specifyLink As System.Windows.Forms.LinkLabel
    Private subtitleLabel As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.subtitleLabel = New System.Windows.Forms.Label
        Me.specifyLink = New System.Windows.Forms.LinkLabel
        Me.cancelLink = New System.Windows.Forms.LinkLabel
        Me.countDownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.subtitleLabel.Location = New System.Drawing.Point(15, 36)
        Me.subtitleLabel.Name = Global.Z.ResourceText.cc()
        Me.subtitleLabel.Size = New System.Drawing.Size(344, 26)
        Me.subtitleLabel.TabIndex = 0
        Me.subtitleLabel.Text = Global.Z.ResourceText.eu()
        Me.subtitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.specifyLink.Location = New System.Drawing.Point(18, 80)
        Me.specifyLink.Name = Global.Z.ResourceText.ev()
        Me.specifyLink.Size = New System.Drawing.Size(332, 13)
        Me.specifyLink.TabIndex = 1
        Me.specifyLink.TabStop = True
        Me.specifyLink.Text = Global.Z.ResourceText.ew()
        Me.specifyLink.TextAlign = System.Drawing.ContentAlignment.TopCenter
        AddHandler specifyLink.LinkClicked, AddressOf SpecifyLink_LinkClicked
        Me.cancelLink.Enabled = False
        Me.cancelLink.Location = New System.Drawing.Point(18, 102)
        Me.cancelLink.Name = Global.Z.ResourceText.ce()
        Me.cancelLink.Size = New System.Drawing.Size(332, 13)
        Me.cancelLink.TabIndex = 2
        Me.cancelLink.TabStop = True
        Me.cancelLink.Text = Global.Z.ResourceText.ep()
        Me.cancelLink.TextAlign = System.Drawing.ContentAlignment.TopCenter
        AddHandler cancelLink.LinkClicked, AddressOf CancelLink_LinkClicked
        Me.countDownTimer.Enabled = True
        Me.countDownTimer.Interval = 1000
        AddHandler countDownTimer.Tick, AddressOf CountDownTimer_Tick
        MyBase.Controls.Add(Me.cancelLink)
        MyBase.Controls.Add(Me.specifyLink)
        MyBase.Controls.Add(Me.subtitleLabel)
        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        MyBase.ClientSize = New System.Drawing.Size(372, 138)
        MyBase.Name = Global.Z.ResourceText.ex()
        Me.Text = Global.Z.ResourceText.ey()
        AddHandler Me.FormClosing, AddressOf CountdownForm_FormClosing
        MyBase.ResumeLayout(False)
    End Sub
End Class
End Namespace
