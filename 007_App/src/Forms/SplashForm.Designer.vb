Namespace Forms
Partial Class SplashForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '''<summary>
    ''' Benötigte Designervariable
    '''</summary>
    '''<remarks></remarks>
    Private components As System.ComponentModel.IContainer

    '''<summary>
    ''' Erforderliche Methode für Designerunterstützung. Der Inhalt der Methode darf nicht
    ''' mit dem Code-Editor geändert werden.
    '''</summary>
    '''<remarks></remarks>
    Private Sub InitializeComponent()
        lblPleaseWait = New System.Windows.Forms.Label
        lblCurrent = New System.Windows.Forms.Label
        pbProgress = New MarqueeProgressBar
        Me.SuspendLayout()
        '
        'lblPleaseWait
        '
        lblPleaseWait.Location = New System.Drawing.Point(297, 64)
        lblPleaseWait.Name = ResourceText.cc()
        lblPleaseWait.Size = New System.Drawing.Size(94, 13)
        lblPleaseWait.TabIndex = 0
        lblPleaseWait.Text = ResourceText.iz()
        lblPleaseWait.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurrent
        '
        lblCurrent.AutoEllipsis = True
        lblCurrent.Location = New System.Drawing.Point(3, 64)
        lblCurrent.Name = ResourceText.gx()
        lblCurrent.Size = New System.Drawing.Size(284, 13)
        lblCurrent.TabIndex = 2
        lblCurrent.Text = ResourceText.ik()
        '
        'pbProgress
        '
        pbProgress.Location = New System.Drawing.Point(6, 28)
        pbProgress.Name = ResourceText.ja()
        pbProgress.Size = New System.Drawing.Size(382, 15)
        pbProgress.TabIndex = 3
        '
        'SplashForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(396, 87)
        Me.Controls.Add(lblPleaseWait)
        Me.Controls.Add(lblCurrent)
        Me.Controls.Add(pbProgress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceText.jb()
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = ResourceText.jc()
        AddHandler Me.Shown, AddressOf SplashForm_Shown
        AddHandler Me.FormClosing, AddressOf SplashForm_FormClosing
        Me.ResumeLayout(False)

    End Sub

    Private lblPleaseWait As System.Windows.Forms.Label
    Private lblCurrent As System.Windows.Forms.Label
    Private pbProgress As MarqueeProgressBar
End Class
End Namespace
