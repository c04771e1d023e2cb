Namespace Dialogs2
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistrationForm
  Inherits NorlaRia.Basic.UC.BaseForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.textBoxCountry = New System.Windows.Forms.TextBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.textBoxPassword = New System.Windows.Forms.TextBox
    Me.lblPassword = New System.Windows.Forms.Label
    Me.textBoxEmail = New System.Windows.Forms.TextBox
    Me.lblEmail = New System.Windows.Forms.Label
    Me.textBoxLogin = New System.Windows.Forms.TextBox
    Me.lblLogin = New System.Windows.Forms.Label
    Me.btnOK = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'textBoxCountry
    '
    Me.textBoxCountry.BackColor = System.Drawing.SystemColors.Window
    Me.textBoxCountry.Location = New System.Drawing.Point(214, 92)
    Me.textBoxCountry.Name = "textBoxCountry"
    Me.textBoxCountry.ReadOnly = True
    Me.textBoxCountry.Size = New System.Drawing.Size(170, 20)
    Me.textBoxCountry.TabIndex = 28
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(12, 99)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(196, 13)
    Me.Label5.TabIndex = 29
    Me.Label5.Text = "Country (where HDD Observer installed):"
    '
    'textBoxPassword
    '
    Me.textBoxPassword.Location = New System.Drawing.Point(214, 66)
    Me.textBoxPassword.Name = "textBoxPassword"
    Me.textBoxPassword.Size = New System.Drawing.Size(170, 20)
    Me.textBoxPassword.TabIndex = 25
    '
    'lblPassword
    '
    Me.lblPassword.AutoSize = True
    Me.lblPassword.Location = New System.Drawing.Point(123, 73)
    Me.lblPassword.Name = "lblPassword"
    Me.lblPassword.Size = New System.Drawing.Size(85, 13)
    Me.lblPassword.TabIndex = 27
    Me.lblPassword.Text = "Password (MD5)"
    '
    'textBoxEmail
    '
    Me.textBoxEmail.Location = New System.Drawing.Point(214, 40)
    Me.textBoxEmail.Name = "textBoxEmail"
    Me.textBoxEmail.Size = New System.Drawing.Size(170, 20)
    Me.textBoxEmail.TabIndex = 24
    '
    'lblEmail
    '
    Me.lblEmail.AutoSize = True
    Me.lblEmail.Location = New System.Drawing.Point(150, 47)
    Me.lblEmail.Name = "lblEmail"
    Me.lblEmail.Size = New System.Drawing.Size(58, 13)
    Me.lblEmail.TabIndex = 26
    Me.lblEmail.Text = "E-mail Fax:"
    '
    'textBoxLogin
    '
    Me.textBoxLogin.Location = New System.Drawing.Point(214, 14)
    Me.textBoxLogin.Name = "textBoxLogin"
    Me.textBoxLogin.Size = New System.Drawing.Size(170, 20)
    Me.textBoxLogin.TabIndex = 22
    '
    'lblLogin
    '
    Me.lblLogin.AutoSize = True
    Me.lblLogin.Location = New System.Drawing.Point(98, 21)
    Me.lblLogin.Name = "lblLogin"
    Me.lblLogin.Size = New System.Drawing.Size(110, 13)
    Me.lblLogin.TabIndex = 23
    Me.lblLogin.Text = "Login (HDDObserver.com)"
    '
    'btnOK
    '
    Me.btnOK.Location = New System.Drawing.Point(278, 132)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(106, 26)
    Me.btnOK.TabIndex = 30
    Me.btnOK.Text = "Register"
    Me.btnOK.UseVisualStyleBackColor = True
    AddHandler Me.btnOK.Click, AddressOf Me.btnRegisterClick
    '
    'RegisterForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.ClientSize = New System.Drawing.Size(404, 174)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.textBoxCountry)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.textBoxPassword)
    Me.Controls.Add(Me.lblPassword)
    Me.Controls.Add(Me.textBoxEmail)
    Me.Controls.Add(Me.lblEmail)
    Me.Controls.Add(Me.textBoxLogin)
    Me.Controls.Add(Me.lblLogin)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "RegisterForm"
    Me.Text = "NorlaRia Registration"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Private textBoxCountry As System.Windows.Forms.TextBox
  Private Label5 As System.Windows.Forms.Label
  Private textBoxPassword As System.Windows.Forms.TextBox
  Private lblPassword As System.Windows.Forms.Label
  Private textBoxEmail As System.Windows.Forms.TextBox
  Private lblEmail As System.Windows.Forms.Label
  Private textBoxLogin As System.Windows.Forms.TextBox
  Private lblLogin As System.Windows.Forms.Label
  Private btnOK As System.Windows.Forms.Button

End Class
End Namespace
