Partial Class SlidePopupForm
   Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

   Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

      If disposing Then

         If Not (Me.components Is Nothing) Then _
                    Me.components.Dispose()

      End If

      MyBase.Dispose(disposing)

   End Sub

   Private components As System.ComponentModel.IContainer = Nothing

   ''' <summary>
   ''' Required method for Designer support - do not modify
   ''' the contents of this method with the code editor.
   ''' </summary>
   Private Sub InitializeComponent()
      Me.SuspendLayout()
      '
      'Form1
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(234, 113)
      Me.DoubleBuffered = True
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
      Me.Name = "Form1"
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
      Me.Text = "Form1"
      Me.TopMost = True
      Me.ResumeLayout(False)

   End Sub

#End Region

End Class
