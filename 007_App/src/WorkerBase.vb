' Runs a subclass's Execute either on the caller's thread or in the background, and reports
' through the Finished, Progress and Cancelled events. Start sets the running flag, Stop clears
' it, and Execute must call CheckCancelled often, which turns a cleared flag into a PanelException
' that Run catches. Run creates a fresh status label for each run and always raises Finished on
' exit.
Imports System.Threading

Public MustInherit Class WorkerBase(Of T0 As EventArgs)
    Implements IPageHandler(Of T0), IThreadAware

    Private _running As Boolean
    Protected StatusLabel As Label
    Private _thread As Thread

    Public Event Finished As EventHandler Implements IPageHandler(Of T0).Finished
    Public Event Progress As EventHandler(Of T0) Implements IPageHandler(Of T0).Progress
    Public Event Cancelled As EventHandler Implements IPageHandler(Of T0).Cancelled

    Protected MustOverride Sub Execute()

    Public Function GetStatusText() As String Implements IPageHandler(Of T0).GetStatusText
        ' Needs Run to have created the label, since StatusLabel is Nothing before then.
        Return StatusLabel.Text
    End Function

    Public Function GetStatusLabel() As Label
        Return StatusLabel
    End Function

    ''' <summary>
    ''' Errors are logged rather than thrown, so a failed status update does not end the scan.
    ''' </summary>
    Protected Sub SetStatusText(ByVal text As String)
        Try
            StatusLabel.Text = text
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Public Sub Start(ByVal background As Boolean)
        ' Set before dispatch so the first CheckCancelled in Execute passes, whichever of the
        ' three paths runs it.
        _running = True
        If Not background Then
            Run(Nothing)
        ElseIf Not Busy Then
            Dim worker As New Thread(New ParameterizedThreadStart(AddressOf Run))
            worker.IsBackground = True
            worker.Priority = ThreadPriority.Normal
            worker.Start()
        Else
            ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf Run))
        End If
    End Sub

    Protected Sub Run(ByVal state As Object)
        Try
            _thread = Thread.CurrentThread
            ThreadRegistry.b(Me)
            ' A new label each run, with a handler that raises Cancelled on every change of the
            ' status text.
            StatusLabel = New Label()
            AddHandler StatusLabel.TextChanged, AddressOf StatusLabel_TextChanged
            Execute()
            StatusLabel.Text = ""
        Catch ex As PanelException
            StatusLabel.Text = ""
        Finally
            ' Runs on every exit, pairing with the ThreadRegistry call at the start, and raises
            ' Finished even after an error.
            ThreadRegistry.a(Me)
            _thread = Nothing
            _running = False
            RaiseEvent Finished(Me, EventArgs.Empty)
        End Try
    End Sub

    Private Sub StatusLabel_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Cancelled(Me, EventArgs.Empty)
    End Sub

    Protected Sub CheckCancelled()
        If Not _running Then
            Throw New PanelException()
        End If
        ' Yields the rest of the time slice to other threads on each check.
        Thread.Sleep(0)
    End Sub

    Public Sub [Stop]() Implements IPageHandler(Of T0).[Stop]
        ' Only clears the flag; the worker stops at its next CheckCancelled.
        _running = False
    End Sub

    Public Function IsRunning() As Boolean Implements IPageHandler(Of T0).IsRunning
        Return _running
    End Function

    Public Sub SetRunning(ByVal value As Boolean)
        _running = value
    End Sub

    Public Sub OnProgress(ByVal e As T0)
        RaiseEvent Progress(Me, e)
    End Sub

    Protected Busy As Boolean = False

    Protected Sub New()
    End Sub
End Class
