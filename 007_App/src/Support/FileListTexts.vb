' The hidden strings of the file list. Their text is hidden, so every getter gives String.Empty.
Partial Public Class ResourceText
    Public Shared Function hl() As String
        Return String.Empty
    End Function
    Public Shared Function hm() As String
        Return String.Empty
    End Function
    Public Shared Function hn() As String
        Return String.Empty
    End Function
    Public Shared Function ho() As String
        Return String.Empty
    End Function
    Public Shared Function hq() As String
        Return String.Empty
    End Function
    Public Shared Function hr() As String
        Return String.Empty
    End Function
    Public Shared Function hs() As String
        Return String.Empty
    End Function
    Public Shared Function ht() As String
        Return String.Empty
    End Function
    Public Shared Function hu() As String
        Return String.Empty
    End Function
End Class
