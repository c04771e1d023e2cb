' Declares the OptionsDialog class without adding any members.
Namespace RegistryScan
    Public Class OptionsDialog

    End Class
End Namespace
