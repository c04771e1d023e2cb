' Stand-in for the key check of the outside licensing library (SeriousBit.Licensing), which is not
' available: there is nothing to verify a key against, so every key is refused.
Namespace SeriousBit.Licensing

    Public Class LicenseVerifier

        ''' <summary>Checks a licence key for an id: always refuses.</summary>
        Public Function a(ByVal key As String, ByVal id As String) As Boolean
            Return False
        End Function

    End Class

End Namespace
