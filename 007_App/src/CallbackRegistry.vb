' Methods
Public Module CallbackRegistry

    ' Fields
    Private _handlers As New List(Of IRestorable)
    ''' <summary>
    ''' Commands run in registration order and are not deduplicated, so a command registered twice
    ''' is saved twice.
    ''' </summary>
    Private _commands As New List(Of ISaveable)

    ' Methods
    Public Sub Register(ByVal handler As IRestorable)

        _handlers.Add(handler)

    End Sub

    Public Sub Register(ByVal command As ISaveable)

        _commands.Add(command)

    End Sub

    Public Sub InvokeHandlers()

        ' If one handler's check or restore throws, the error is logged and the loop goes on to
        ' the next handler.
        For Each op In _handlers
            Try
                If op.IsModified() Then
                    op.Restore()
                End If
            Catch e As Exception
                ErrorLogger.Log(e)
            End Try
        Next

    End Sub

    Public Sub InvokeCommands()

        For Each op In _commands
            ' Nothing is caught here, so one failing Save stops the remaining commands and the
            ' exception reaches the caller.
            op.Save()
        Next

    End Sub

    Public Function HasPendingHandlers() As Boolean

        For Each op In _handlers
            Try
                ' Returns on the first modified handler; a handler whose check throws is logged
                ' and counted as unmodified.
                If op.IsModified() Then
                    Return True
                End If
            Catch e As Exception
                ErrorLogger.Log(e)
            End Try
        Next

        Return False

    End Function

End Module
