Partial Class SettingsPanel2
   Inherits ItemStackPanel

#Region " Windows Form Designer generated code "

   Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

      If disposing Then

         If Not (Me.components Is Nothing) Then
            Me.components.Dispose()
         End If

      End If

      MyBase.Dispose(disposing)

   End Sub

   ''' <summary>
   ''' Required method for Designer support - do not modify
   ''' the contents of this method with the code editor.
   ''' </summary>
   Private Sub InitializeComponent()
      Me.SuspendLayout()
      '
      'SettingsPanel2
      '
      Me.SetTitle("Settings")
      Me.Name = "SettingsPanel2"
      Me.ResumeLayout(False)

   End Sub

   Private components As System.ComponentModel.IContainer = Nothing

#End Region

End Class
