''' <summary>
''' FormBase is the project's BaseForm (Support/Step7bSupport.vb) under another name: its callers use only Form members.
''' </summary>
Public Class FormBase
    Inherits BaseForm
End Class
