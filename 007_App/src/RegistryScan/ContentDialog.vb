' Declares the ContentDialog class without adding any members.
Namespace RegistryScan
    Public Class ContentDialog

    End Class
End Namespace
