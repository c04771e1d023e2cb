''' <summary>
''' FormBase is the project's BaseForm (Support/SubfolderSupport.vb) under another name: its callers use only Form members.
''' </summary>
Public Class FormBase
    Inherits BaseForm
End Class
