Partial Class AboutDialog
    Inherits BaseForm

    Private Label7 As System.Windows.Forms.Label
    Private Label6 As System.Windows.Forms.Label
    Private Label5 As System.Windows.Forms.Label
    Private Label4 As System.Windows.Forms.Label
    Private Label3 As System.Windows.Forms.Label
    Private Label2 As System.Windows.Forms.Label
    Private Label1 As System.Windows.Forms.Label
    Private llRegister As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.llRegister = New System.Windows.Forms.LinkLabel
        Me.PopupPanel.SuspendLayout()
        CType(Me.CaptionReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptionLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaptionText
        '
        Me.CaptionText.Size = New System.Drawing.Size(340, 18)
        Me.CaptionText.Text = "System level info"
        '
        'PopupPanel
        '
        Me.PopupPanel.BackColor = System.Drawing.Color.LightGray
        Me.PopupPanel.Controls.Add(Me.llRegister)
        Me.PopupPanel.Controls.Add(Me.Label2)
        Me.PopupPanel.Controls.Add(Me.Label3)
        Me.PopupPanel.Controls.Add(Me.Label4)
        Me.PopupPanel.Controls.Add(Me.Label5)
        Me.PopupPanel.Controls.Add(Me.Label6)
        Me.PopupPanel.Controls.Add(Me.Label7)
        Me.PopupPanel.Controls.Add(Me.Label1)
        Me.PopupPanel.ForeColor = System.Drawing.Color.Black
        Me.PopupPanel.Size = New System.Drawing.Size(340, 154)
        '
        'CaptionReg
        '
        Me.CaptionReg.Location = New System.Drawing.Point(319, 0)
        '
        'CaptionPicture
        '
        Me.CaptionPicture.Location = New System.Drawing.Point(301, 0)
        Me.CaptionPicture.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Normal level"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Mega high level"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Extreeam high level"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(200, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Permanent correct"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(200, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Temporary correct"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "High normal level"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(200, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Visual correct"
        '
        'llRegister
        '
        Me.llRegister.AutoSize = True
        Me.llRegister.LinkColor = System.Drawing.Color.Black
        Me.llRegister.Location = New System.Drawing.Point(156, 131)
        Me.llRegister.Name = "llRegister"
        Me.llRegister.Size = New System.Drawing.Size(33, 13)
        Me.llRegister.TabIndex = 7
        Me.llRegister.TabStop = True
        Me.llRegister.Text = "close"
        AddHandler Me.llRegister.LinkClicked, AddressOf Me.llRegister_LinkClicked
        '
        'AboutDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6, 13)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 154)
        Me.Name = "InfoForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info form"
        Me.PopupPanel.ResumeLayout(False)
        Me.PopupPanel.PerformLayout()
        CType(Me.CaptionReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptionLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
