' Stand-in for the hidden-string helper: the payloads are not decoded, the text comes back unchanged.
Public Module [Module]

    Public Function Decode(ByVal text As String, ByVal seed As Integer) As String
        Return text
    End Function

End Module
