Imports System.Threading

''' <summary>The jobs that are running on their own thread.</summary>
Public Module ThreadRegistry

    Private ReadOnly _running As New List(Of IThreadAware)

    Public Sub b(ByVal job As IThreadAware)
        SyncLock _running
            _running.Add(job)
        End SyncLock
    End Sub

    Public Sub a(ByVal job As IThreadAware)
        SyncLock _running
            _running.Remove(job)
        End SyncLock
    End Sub

End Module
