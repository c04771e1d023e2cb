Namespace RegistryScan
    ''' <summary>
    ''' This part adds no members to the form.
    ''' </summary>
    Public Class ReportForm

    End Class
End Namespace
