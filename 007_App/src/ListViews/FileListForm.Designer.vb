Namespace ListViews
Partial Class FileListForm
    Inherits BaseForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    '''<summary>
    ''' Erforderliche Methode für Designerunterstützung. 
    ''' Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    '''</summary>
#Region "Windows-Designer-generierter Code "
    Private Sub InitializeComponent()
        Label3 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        lvOptions = New System.Windows.Forms.ListView
        Button1 = New DevExpress.XtraEditors.SimpleButton
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label3.Location = New System.Drawing.Point(12, 476)
        Label3.Name = ResourceText.cc()
        Label3.Size = New System.Drawing.Size(494, 21)
        Label3.TabIndex = 1
        Label3.Text = ResourceText.hl()
        '
        'Label1
        '
        Label1.Location = New System.Drawing.Point(12, 5)
        Label1.Name = ResourceText.gx()
        Label1.Size = New System.Drawing.Size(65, 13)
        Label1.TabIndex = 2
        Label1.Text = ResourceText.hm()
        '
        'lvOptions
        '
        lvOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lvOptions.CheckBoxes = True
        lvOptions.FullRowSelect = True
        lvOptions.Location = New System.Drawing.Point(5, 24)
        lvOptions.Name = ResourceText.hn()
        lvOptions.Size = New System.Drawing.Size(716, 447)
        lvOptions.TabIndex = 0
        lvOptions.UseCompatibleStateImageBehavior = False
        lvOptions.View = System.Windows.Forms.View.Details
        AddHandler lvOptions.MouseClick, AddressOf lvOptions_MouseClick
        AddHandler lvOptions.ColumnClick, AddressOf lvOptions_ColumnClick
        '
        'Button1
        '
        Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Button1.Location = New System.Drawing.Point(624, 477)
        Button1.Name = ResourceText.gp()
        Button1.Size = New System.Drawing.Size(97, 23)
        Button1.TabIndex = 4
        Button1.Text = ResourceText.gq()
        AddHandler Button1.Click, AddressOf Button1_Click
        '
        'FileListForm
        '
        Me.AcceptButton = Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Button1
        Me.ClientSize = New System.Drawing.Size(726, 506)
        Me.Controls.Add(Button1)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Label3)
        Me.Controls.Add(lvOptions)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = ResourceText.ho()
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResourceText.hp()
        AddHandler Me.FormClosing, AddressOf FileListForm_FormClosing
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

    Private Label3 As System.Windows.Forms.Label
    Private Label1 As System.Windows.Forms.Label
    Private lvOptions As System.Windows.Forms.ListView
    Private Button1 As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
