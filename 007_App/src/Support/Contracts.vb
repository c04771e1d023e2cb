' Contracts that 007's classes implement and that nothing in the repository declares.

''' <summary>A removable finding of a scan page (a registry value or key).</summary>
Public Interface IRemovalItem
    Sub Run()
    Property IsEnabled() As Boolean
    ReadOnly Property DisplayName() As String
    ReadOnly Property FullPath() As String
    ReadOnly Property Identifier() As String
    ReadOnly Property CreateContextMenu() As ContextMenu
    ReadOnly Property IsHidden() As Boolean
End Interface

''' <summary>A background job of a page.</summary>
Public Interface IPageHandler(Of T As EventArgs)
    Event Finished As EventHandler
    Event Progress As EventHandler(Of T)
    Event Cancelled As EventHandler
    Function GetStatusText() As String
    Sub [Stop]()
    Function IsRunning() As Boolean
End Interface

''' <summary>Marks a job whose thread is kept in the ThreadRegistry while it runs.</summary>
Public Interface IThreadAware
End Interface

''' <summary>Builds the page of a ResourceEntry on first use.</summary>
Public Delegate Function ResourceSource() As ItemStackPanel

Public Delegate Sub EventCallback()

''' <summary>A panel whose command is reset when its page is applied.</summary>
Public Interface ILayoutContainer
    Sub ResetCommand()
End Interface

''' <summary>Orders the NotesPanel's messages by severity, the most severe first.</summary>
Public Class ItemComparer
    Implements IComparer(Of AlertEntry)

    Public Function Compare(ByVal x As AlertEntry, ByVal y As AlertEntry) As Integer Implements IComparer(Of AlertEntry).Compare
        Return y.b.CompareTo(x.b)
    End Function
End Class
