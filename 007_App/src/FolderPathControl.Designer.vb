Partial Class FolderPathControl
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Vzhled a prvky prostredi"

    Private _label As System.Windows.Forms.Label
    Private _value As System.Windows.Forms.LinkLabel

    Private Sub InitializeComponent()
        Me._label = New System.Windows.Forms.Label
        Me._value = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        '_label
        '
        Me._label.AutoSize = True
        Me._label.Location = New System.Drawing.Point(3, 0)
        Me._label.Name = "_label"
        Me._label.Size = New System.Drawing.Size(35, 13)
        Me._label.TabIndex = 0
        Me._label.Text = "Label"
        '
        '_value
        '
        Me._value.AutoSize = True
        Me._value.Location = New System.Drawing.Point(3, 13)
        Me._value.Name = "_value"
        Me._value.Size = New System.Drawing.Size(55, 13)
        Me._value.TabIndex = 1
        Me._value.TabStop = True
        Me._value.Text = "LinkLabel1"
        AddHandler Me._value.LinkClicked, AddressOf Me.OnValueClicked
        '
        'UCScanPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._value)
        Me.Controls.Add(Me._label)
        Me.DoubleBuffered = True
        Me.Name = "UCScanPath"
        Me.Size = New System.Drawing.Size(307, 29)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

    Private components As System.ComponentModel.IContainer = Nothing

End Class
