Namespace RegistryScan
    ''' <summary>
    ''' This part adds no members to the form.
    ''' </summary>
    Public Class LogForm

    End Class
End Namespace
