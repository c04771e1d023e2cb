''' <summary>
''' Relays calls to every NotesPanel in one shared list: Publish enqueues an alert on each panel,
''' and PublishText removes the given text from each.
''' </summary>
Public Class MessageBus

    Private Shared ReadOnly _subscribers As New List(Of NotesPanel)()


    Public Shared Sub Publish(ByVal alert As AlertEntry)
        For Each panel As NotesPanel In _subscribers
            panel.EnqueueItem(alert)

        Next
    End Sub


    Public Shared Sub PublishText(ByVal text As [String])
        For Each panel As NotesPanel In _subscribers
            panel.RemoveItem(text)

        Next
    End Sub


    ''' <summary>
    ''' Duplicates are not checked, so a panel subscribed twice gets each call twice.
    ''' </summary>
    Public Shared Sub Subscribe(ByVal panel As NotesPanel)
        _subscribers.Add(panel)
    End Sub

End Class
