Partial Class RadarControl
    Inherits System.Windows.Forms.UserControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        SetRunning = False
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer = Nothing

#Region " Component Designer generated code "

    '''<summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    '''</summary> 
    Private Sub InitializeComponent()

        Me.SuspendLayout()
        '
        'RadarControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Name = "ClockControl"
        Me.Size = New System.Drawing.Size(141, 137)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
