' Methods
Public Module CallbackRegistry

    ' Fields
    Private _handlers As New List(Of Handler)
    Private _commands As New List(Of Command)

    ' Methods
    Public Sub Register(ByVal handler As Handler)

        _handlers.Add(handler)

    End Sub

    Public Sub Register(ByVal command As Command)

        _commands.Add(command)

    End Sub

    Public Sub InvokeHandlers()

        For Each op In _handlers
            Try
                If op.IsPending Then
                    op.Complete()
                End If
            Catch e As Exception
                ErrorLogger.Log(e)
            End Try
        Next

    End Sub

    Public Sub InvokeCommands()

        For Each op In _commands
            op.Execute()
        Next

    End Sub

    Public Function HasPendingHandlers() As Boolean

        For Each op In _handlers
            Try
                If op.IsPending Then
                    Return True
                End If
            Catch e As Exception
                ErrorLogger.Log(e)
            End Try
        Next

        Return False

    End Function

End Module
