Imports NorlaRia.Base

''' <summary>
''' Logs and reports errors for 001, 007 and 009 through NorlaRia.Base's MessageForm: the log-only
''' members write the log file, the others also show the message.
''' </summary>
Public Module ErrorLogger

    ''' <summary>Owner of the message windows.</summary>
    Public Property f() As Form
        Get
            Return NorlaRia.Base.MessageForm.Parrent
        End Get
        Set(ByVal value As Form)
            NorlaRia.Base.MessageForm.Parrent = value
        End Set
    End Property

    Public Sub Log(ByVal ex As Exception)
        Try
            NorlaRia.Base.MessageForm.LogException(ex)
        Catch
            Trace.WriteLine(ex)
        End Try
    End Sub

    Public Sub d(ByVal text As String)
        Try
            NorlaRia.Base.MessageForm.LogMessage(text)
        Catch
            Trace.WriteLine(text)
        End Try
    End Sub

    Public Sub a(ByVal ex As Exception)
        Log(ex)
    End Sub

    Public Sub TraceError(ByVal ex As Exception)
        Log(ex)
    End Sub

    Public Sub DebugMessage(ByVal text As String)
        d(text)
    End Sub

    Public Sub b(ByVal ex As Exception)
        Log(ex)
        NorlaRia.Base.MessageForm.ShowException(ex)
    End Sub

    Public Sub c(ByVal ex As Exception)
        b(ex)
    End Sub

    Public Sub HandleException(ByVal ex As Exception)
        b(ex)
    End Sub

    Public Sub Report(ByVal ex As Exception)
        b(ex)
    End Sub

    Public Sub b(ByVal text As String)
        d(text)
        NorlaRia.Base.MessageForm.ShowError(text)
    End Sub

    Public Sub a(ByVal text As String, ByVal title As String)
        NorlaRia.Base.MessageForm.ShowMessage(text, title)
    End Sub

    Public Sub ShowMessage(ByVal text As String, ByVal title As String)
        NorlaRia.Base.MessageForm.ShowMessage(text, title)
    End Sub

    ''' <summary>Asks a yes/no question.</summary>
    Public Function a(ByVal question As String) As DialogResult
        Return NorlaRia.Base.MessageForm.Question(question)
    End Function

    Public Sub Handle(ByVal ex As Exception)
        b(ex)
    End Sub

    Public Sub ReportException(ByVal ex As Exception)
        Log(ex)
    End Sub

    Public Sub ShowMessage(ByVal text As String)
        ShowMessage(text, "")
    End Sub

    Public Function Ask(ByVal question As String) As DialogResult
        Return a(question)
    End Function

    Public Sub WriteTrace(ByVal text As String)
        d(text)
    End Sub

    Public Sub LogError(ByVal ex As Exception)
        Log(ex)
    End Sub

End Module
