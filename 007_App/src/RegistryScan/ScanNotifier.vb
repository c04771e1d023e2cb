' Generic scan runner behind the scanners: StartScanning numbers the run and executes RunScan
' inline, on a background thread or on the thread pool; RunScan calls the overridden StartScan and
' raises Done. Stopping is cooperative: StopScanning clears the scanning flag, and the scan thread
' throws ControlFlowException at its next CheckRunning. Status text flows through a Label created
' for each run, and changes to it surface as TipTextChanged.
Imports System.Threading

Namespace RegistryScan
''' <summary>
''' Its base is the global-namespace ScanBase, not RegistryScan.ScanBase, which derives from this
''' class.
''' </summary>
Public MustInherit Class ScanNotifier(Of T As EventArgs)
    Inherits Global.ScanBase
    Implements IScanNotifier(Of T)
    
    Public Event Done As EventHandler Implements IScanNotifier(Of T).Done
    Public Event FoundOrRemoved As EventHandler(Of T) Implements IScanNotifier(Of T).FoundOrRemoved
    Public Event TipTextChanged As System.EventHandler Implements IScanNotifier(Of T).TipTextChanged

    Private scanning As Boolean
    Private statusLabel As Label
    Private scanThread As Thread
    Private useThreadPool As Boolean
    ''' <summary>
    ''' Incremented under runLock on each StartScanning call. A run clears the shared state only if
    ''' runId still equals its own number.
    ''' </summary>
    Private runId As Integer
    Private ReadOnly runLock As New Object
    
    Public ReadOnly Property TipText as String Implements IScanNotifier(Of T).TipText
    Get
        ' Needs a label from SetStatusLabel or from a started run; before either of these,
        ' statusLabel is Nothing.
        Return statusLabel.Text
    end get
    end property

    Public Function GetStatusLabel() As Label Implements IScanNotifier(Of T).GetStatusLabel
        Return statusLabel
    End Function

    Public Sub SetStatusLabel(value As Label) Implements IScanNotifier(Of T).SetStatusLabel
        statusLabel = value
    End Sub

    Public Sub StartScanning(paralel As Boolean) Implements IScanNotifier(Of T).StartScanning
        Dim thisRun As Integer
        SyncLock runLock
            ' Setting scanning inside the lock together with the new number means an older run's
            ' Finally sees a mismatch and leaves this run's flag True.
            runId += 1
            thisRun = runId
            scanning = True
        End SyncLock

        If paralel Then

            If useThreadPool Then
                ThreadPool.QueueUserWorkItem(AddressOf RunScan, thisRun)
            Else
                Dim worker As New Thread(AddressOf RunScan) With {.IsBackground = True, .Priority = ThreadPriority.Normal}
                worker.Start(thisRun)
            End If            
        Else
            RunScan(thisRun)
        End If
    End Sub

    ''' <summary>
    ''' The parameter, as QueueUserWorkItem's WaitCallback needs it, carries the number of this run.
    ''' </summary>
    Protected Sub RunScan(pool As Object)            
        Dim thisRun As Integer = runId
        If TypeOf pool Is Integer Then thisRun = CInt(pool)
        Try
            
            scanThread = Thread.CurrentThread
            
            BusyScans.Add(Me)
            
            ' A new Label on each run replaces any label given through SetStatusLabel.
            statusLabel = New Label()
            AddHandler statusLabel.TextChanged, AddressOf StatusLabel_TextChanged

            StartScan()

            statusLabel.Text = Strings2.ScanFinishedText()

        Catch stopex As ControlFlowException
            ' Only the stop signal is caught here; any other exception still runs Finally and then
            ' propagates to the caller or thread.
            statusLabel.Text = Strings2.ScanStoppedText()
        Finally
            ' Runs on success, on stop and on any other exception, so Done is always raised; a run
            ' that a newer run has replaced leaves the registration, thread and flag to that run.
            SyncLock runLock
                If thisRun = runId Then
                    BusyScans.Remove(Me)
                    scanThread = Nothing
                    scanning = False
                End If
            End SyncLock

            RaiseEvent Done(Me, EventArgs.Empty)
        End Try
    End Sub
    
    Private Sub StatusLabel_TextChanged(sender As Object, e As EventArgs)
        RaiseEvent TipTextChanged(Me, EventArgs.Empty)
    End Sub
    
    Protected Sub CheckRunning()
        ' Throwing here unwinds a scanner's nested loops at once, because the registry scanners
        ' rethrow ControlFlowException from each catch.
        If Not scanning Then Throw New ControlFlowException()
        
        Thread.Sleep(0)
    End Sub

    Public Sub StopScanning() Implements IScanNotifier(Of T).StopScanning
        scanning = False
    End Sub
    
    Public Property IsRunning As Boolean Implements IScanNotifier(Of T).IsRunning
        Get
            return scanning
        End Get
        Set(value As Boolean)
            scanning = value
        End Set
    End Property
    
    Public Sub HaltScan() Implements IScanNotifier(Of T).HaltScan
        StopScanning
    End Sub
    
    Public Function GetScanThread() As Thread Implements IScanNotifier(Of T).GetScanThread
        Return scanThread
    End Function

    Public Sub RaiseResultFound(item As T) Implements IScanNotifier(Of T).RaiseResultFound
        RaiseEvent FoundOrRemoved(Me, item)
    End Sub
End Class
End Namespace
