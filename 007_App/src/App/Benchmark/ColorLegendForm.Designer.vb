Namespace App.Benchmark
Partial Class ColorLegendForm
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
    Private capLabel As System.Windows.Forms.Label
    Private cagLabel As System.Windows.Forms.Label
    Private casLabel As System.Windows.Forms.Label
    Private ccsLabel As System.Windows.Forms.Label
    Private ccgLabel As System.Windows.Forms.Label
    Private crgLabel As System.Windows.Forms.Label
    Private ckgLabel As System.Windows.Forms.Label
    Private closeButton As DevExpress.XtraEditors.SimpleButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        capLabel = New System.Windows.Forms.Label
        cagLabel = New System.Windows.Forms.Label
        casLabel = New System.Windows.Forms.Label
        ccsLabel = New System.Windows.Forms.Label
        ccgLabel = New System.Windows.Forms.Label
        crgLabel = New System.Windows.Forms.Label
        ckgLabel = New System.Windows.Forms.Label
        closeButton = New DevExpress.XtraEditors.SimpleButton
        MyBase.SuspendLayout()
        capLabel.BackColor = System.Drawing.Color.Black
        capLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        capLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        capLabel.Location = New System.Drawing.Point(102, 9)
        capLabel.Name = Global.Z.ResourceText.gb()
        capLabel.Size = New System.Drawing.Size(120, 17)
        capLabel.TabIndex = 0
        capLabel.Text = Global.Z.ResourceText.gc()
        capLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        cagLabel.BackColor = System.Drawing.Color.Black
        cagLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        cagLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        cagLabel.Location = New System.Drawing.Point(15, 58)
        cagLabel.Name = Global.Z.ResourceText.gd()
        cagLabel.Size = New System.Drawing.Size(120, 17)
        cagLabel.TabIndex = 1
        cagLabel.Text = Global.Z.ResourceText.ge()
        cagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        casLabel.BackColor = System.Drawing.Color.Black
        casLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        casLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        casLabel.Location = New System.Drawing.Point(15, 80)
        casLabel.Name = Global.Z.ResourceText.gf()
        casLabel.Size = New System.Drawing.Size(120, 17)
        casLabel.TabIndex = 2
        casLabel.Text = Global.Z.ResourceText.gg()
        casLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ccsLabel.BackColor = System.Drawing.Color.Black
        ccsLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ccsLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ccsLabel.Location = New System.Drawing.Point(199, 36)
        ccsLabel.Name = Global.Z.ResourceText.gh()
        ccsLabel.Size = New System.Drawing.Size(120, 17)
        ccsLabel.TabIndex = 3
        ccsLabel.Text = Global.Z.ResourceText.gi()
        ccsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ccgLabel.BackColor = System.Drawing.Color.Black
        ccgLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ccgLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ccgLabel.Location = New System.Drawing.Point(199, 58)
        ccgLabel.Name = Global.Z.ResourceText.gj()
        ccgLabel.Size = New System.Drawing.Size(120, 17)
        ccgLabel.TabIndex = 4
        ccgLabel.Text = Global.Z.ResourceText.gk()
        ccgLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        crgLabel.BackColor = System.Drawing.Color.Black
        crgLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        crgLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        crgLabel.Location = New System.Drawing.Point(15, 36)
        crgLabel.Name = Global.Z.ResourceText.gl()
        crgLabel.Size = New System.Drawing.Size(120, 17)
        crgLabel.TabIndex = 5
        crgLabel.Text = Global.Z.ResourceText.gm()
        crgLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        ckgLabel.BackColor = System.Drawing.Color.Black
        ckgLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ckgLabel.Font = New System.Drawing.Font(Global.Z.ResourceText.em(), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ckgLabel.Location = New System.Drawing.Point(199, 80)
        ckgLabel.Name = Global.Z.ResourceText.gn()
        ckgLabel.Size = New System.Drawing.Size(120, 17)
        ckgLabel.TabIndex = 6
        ckgLabel.Text = Global.Z.ResourceText.go()
        ckgLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        closeButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        closeButton.Location = New System.Drawing.Point(117, 119)
        closeButton.Name = Global.Z.ResourceText.gp()
        closeButton.Size = New System.Drawing.Size(96, 23)
        closeButton.TabIndex = 8
        closeButton.Text = Global.Z.ResourceText.gq()
        AddHandler closeButton.Click, AddressOf CloseButton_Click
        Me.AcceptButton = closeButton
        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        MyBase.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = closeButton
        MyBase.ClientSize = New System.Drawing.Size(340, 154)
        MyBase.Controls.Add(closeButton)
        MyBase.Controls.Add(ckgLabel)
        MyBase.Controls.Add(crgLabel)
        MyBase.Controls.Add(ccgLabel)
        MyBase.Controls.Add(ccsLabel)
        MyBase.Controls.Add(casLabel)
        MyBase.Controls.Add(cagLabel)
        MyBase.Controls.Add(capLabel)
        MyBase.MaximizeBox = False
        MyBase.MinimizeBox = False
        MyBase.Name = Global.Z.ResourceText.gr()
        MyBase.ShowInTaskbar = False
        MyBase.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Global.Z.ResourceText.gs()
        MyBase.ResumeLayout(False)
    End Sub
End Class
End Namespace
