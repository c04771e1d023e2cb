' Collects login, email, password and country and validates the fields through a FormValidator
' tied to the OK button. It then sends the registration through the service's event-based
' asynchronous call, and the form stays disabled until the completion handler runs.
Imports System.Windows
Imports System.Windows.Forms
Imports NorlaRia.UIComponents.zalrozo.com.dreg
Imports NorlaRia.Basic.UC
Imports Validation
Imports Localization

Namespace Dialogs2
Public Class RegistrationForm
Inherits NorlaRia.Basic.UC.BaseForm
  Public Sub New()
    MyBase.New()

    InitializeComponent()

    Dim tmp As New FormValidator
    tmp.AddRegisterFormItem(New FieldRule(textBoxLogin, ResourceText.LoginRuleText()))
    tmp.AddRegisterFormItem(New FieldRule(textBoxEmail, ResourceText.EmailRuleText()))
    tmp.AddRegisterFormItem(New FieldPatternRule(textBoxPassword, ResourceText.PasswordRuleText()))
    tmp.SetOKButtonControl(btnOK)

    textBoxCountry.Text = AppResources.GetCountry
  End Sub
  Private Sub btnRegisterClick(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      ' The form is disabled with a wait cursor while the call is pending; the catch and
      ' OnRegister2Completed restore both.
      Me.Enabled = False
      Me.Cursor = Cursors.WaitCursor
      Dim Service As New Service
      AddHandler Service.Register2Completed, AddressOf OnRegister2Completed
      Service.Register2Async(textBoxLogin.Text, textBoxEmail.Text, textBoxCountry.Text, textBoxPassword.Text, AppColors.Guid, ResourceText.ProductName())
    Catch ex As Exception
      Me.Enabled = True
      Me.Cursor = Cursors.Default
      ErrorReporter.WriteLog(New Exception(ResourceText.RegisterErrorMessage() & ex.ToString))
    End Try
  End Sub
  Dim Result As String
  Private Sub OnRegister2Completed(ByVal sender As Object, ByVal e As Register2CompletedEventArgs)
    Me.Enabled = True
    Me.Cursor = Cursors.Default
    ' On error, the failure is logged and the form stays open.
    If e.Error IsNot Nothing Then
      ErrorReporter.WriteLog(New Exception(ResourceText.RegisterErrorMessage() & e.Error.ToString))
      Exit Sub
    End If
    Result = e.Result
    ' A Nothing result leaves the form open with no message; otherwise the form closes with OK and
    ' the result is then shown in a message box.
    If Result IsNot Nothing Then
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
      MessageBox.Show(Result, ResourceText.RegistrationTitle())
    End If
  End Sub
End Class
End Namespace
