Namespace App.Benchmark
Partial Class NoticeForm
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
    Private closeLink As System.Windows.Forms.LinkLabel
    Private closeButton As DevExpress.XtraEditors.SimpleButton
    Private optionsGroup As Global.Controls.CheckBoxGroup

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.closeLink = New System.Windows.Forms.LinkLabel
        Me.closeButton = New DevExpress.XtraEditors.SimpleButton
        Me.optionsGroup = New Global.Controls.CheckBoxGroup
        MyBase.SuspendLayout()
        Me.closeLink.AutoSize = True
        Me.closeLink.Location = New System.Drawing.Point(215, 100)
        Me.closeLink.Name = Global.Z.ResourceText.ez()
        Me.closeLink.Size = New System.Drawing.Size(22, 13)
        Me.closeLink.TabIndex = 1
        Me.closeLink.TabStop = True
        Me.closeLink.Text = Global.Z.ResourceText.fa()
        AddHandler Me.closeLink.LinkClicked, AddressOf CloseLink_LinkClicked
        Me.closeButton.Location = New System.Drawing.Point(457, 290)
        Me.closeButton.Name = Global.Z.ResourceText.fb()
        Me.closeButton.Size = New System.Drawing.Size(103, 23)
        Me.closeButton.TabIndex = 0
        Me.closeButton.Text = Global.Z.ResourceText.fa()
        Me.optionsGroup.Location = New System.Drawing.Point(12, 12)
        Me.optionsGroup.Name = Global.Z.ResourceText.fc()
        Me.optionsGroup.Size = New System.Drawing.Size(548, 260)
        Me.optionsGroup.TabIndex = 1
        Me.optionsGroup.LoadGroup(Nothing)
        MyBase.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        MyBase.ClientSize = New System.Drawing.Size(572, 325)
        MyBase.Controls.Add(Me.optionsGroup)
        MyBase.Controls.Add(Me.closeButton)
        MyBase.MaximizeBox = False
        MyBase.MinimizeBox = False
        MyBase.Name = Global.Z.ResourceText.fd()
        MyBase.ShowIcon = False
        MyBase.ShowInTaskbar = False
        MyBase.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Global.Z.ResourceText.fe()
        MyBase.ResumeLayout(False)
    End Sub
End Class
End Namespace
