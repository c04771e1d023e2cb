Namespace RegistryScan
    Partial Class AboutDialog
        Inherits DialogFormBase

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code"

        Private Sub InitializeComponent()
            Me.Label1 = New MessagePanel
            Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
            Me.SuspendLayout()
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(15, 30)
            Me.Label1.Name = Strings2.ccx
            Me.Label1.Size = New System.Drawing.Size(408, 67)
            Me.Label1.TabIndex = 0
            Me.Label1.SetMessage(Nothing)
            '
            'LinkLabel1
            '
            Me.LinkLabel1.AutoSize = True
            Me.LinkLabel1.Location = New System.Drawing.Point(215, 100)
            Me.LinkLabel1.Name = Strings2.bzi
            Me.LinkLabel1.Size = New System.Drawing.Size(22, 13)
            Me.LinkLabel1.TabIndex = 1
            Me.LinkLabel1.TabStop = True
            Me.LinkLabel1.Text = Strings2.bzj
            AddHandler Me.LinkLabel1.LinkClicked, AddressOf Me.LinkLabel1_LinkClicked
            '
            'AboutDialog
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(436, 129)
            Me.Controls.Add(Me.LinkLabel1)
            Me.Controls.Add(Me.Label1)
            Me.Name = Strings2.cwk
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = Strings2.cwl
            Me.ResumeLayout(False)

        End Sub
        Private Label1 As MessagePanel
        Private LinkLabel1 As System.Windows.Forms.LinkLabel
#End Region

    End Class
End Namespace
