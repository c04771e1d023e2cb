' A message for the NotesPanel, posted through MessageBus: id, severity, title, text, link text, link action,
' whether it may be hidden, and when it expires.
Public Enum AlertSeverity
    a
    b
    c
    d
    e
    Warning = d
End Enum

Public Class AlertEntry
    Public a As String
    Public b As AlertSeverity
    Public c As String
    Public d As String
    Public e As String
    Public f As EventCallback
    Public g As Boolean
    Public h As DateTime = DateTime.MaxValue

    Public Sub New(ByVal id As String, ByVal severity As AlertSeverity, ByVal title As String, ByVal text As String, ByVal link As String, ByVal action As EventCallback, Optional ByVal hideable As Boolean = True)
        a = id : b = severity : c = title : d = text : e = link : f = action : g = hideable
    End Sub
End Class
