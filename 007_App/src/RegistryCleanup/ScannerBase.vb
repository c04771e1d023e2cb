' Generic base that runs a scan on the calling thread, a new background thread or the thread pool.
' It tells listeners through events when results are found, when the tip text changes and when the
' scan ends. StartScanning bumps a run counter and sets the running flag. ScanWorker then
' registers with ScanTracker, creates a fresh tip label and calls the subclass StartScan. Its
' Finally clears the tracker entry and running flag only if no newer run has started. Cancelling
' just clears the running flag, and subclasses call ThrowIfCancelled so the resulting
' ScanCancelException ends their loops.
Namespace RegistryCleanup

    Public MustInherit Class ScannerBase(Of T As EventArgs)
        Inherits ScanComponent
        Implements IScanEvents(Of T)

        Private m_IsRunning As Boolean
        Private m_TipLabel As Label
        Private scanningThread As System.Threading.Thread
        Protected m_UseThreadPool As Boolean
        ''' <summary>
        ''' Counts StartScanning calls; each worker keeps its own number so a run that ends late can
        ''' tell it was superseded.
        ''' </summary>
        Private m_RunId As Integer
        Private ReadOnly m_RunLock As New Object

        Public Event Done As EventHandler Implements IScanEvents(Of T).Done

        ''' <summary>
        ''' Use this to detect any key that is found
        ''' </summary>
        ''' <remarks>This event is raised parallel (meaning that 
        '''  if the function was run in a thread this event will be raised from within that thread.
        '''  So you have to use Invoke)</remarks>
        Public Event FoundOrRemoved As EventHandler(Of T) Implements IScanEvents(Of T).FoundOrRemoved

        Public Event TipTextChanged As EventHandler Implements IScanEvents(Of T).TipTextChanged

        Public ReadOnly Property TipText() As String
            Get
                Return m_TipLabel.Text
            End Get
        End Property

        Public Property TipLabel() As Label
            Get
                Return m_TipLabel
            End Get
            Set(ByVal value As Label)
                m_TipLabel = value
            End Set
        End Property

        Public Sub StartScanning(ByVal paralel As Boolean) Implements IScanEvents(Of T).StartScanning
            Dim runId As Integer
            SyncLock m_RunLock
                ' For example, two quick calls give runs 1 and 2. When run 1 finishes later, 1
                ' differs from m_RunId 2, so it leaves the running flag and tracker as run 2 set
                ' them.
                m_RunId += 1
                runId = m_RunId
                m_IsRunning = True
            End SyncLock
            If paralel Then
                ' m_UseThreadPool is set by subclasses. When it is False, a dedicated background
                ' thread is used, which does not keep the process alive.
                If m_UseThreadPool Then
                    System.Threading.ThreadPool.QueueUserWorkItem(AddressOf ScanWorker, runId)
                Else
                    Dim workerThread As New System.Threading.Thread(AddressOf ScanWorker)
                    workerThread.IsBackground = True
                    workerThread.Priority = Threading.ThreadPriority.Normal
                    workerThread.Start(runId)
                End If

            Else
                ' A non-parallel run blocks the caller until the scan and the Done event have
                ' finished.
                ScanWorker(runId)
            End If
        End Sub

        Protected Sub ScanWorker(ByVal stateInfo As Object)
            ' Falls back to the current counter when the state is not an Integer, as when
            ' ScanWorker is called with other state.
            Dim runId As Integer = m_RunId
            If TypeOf stateInfo Is Integer Then runId = CInt(stateInfo)
            Try
                Try
                    scanningThread = System.Threading.Thread.CurrentThread
                    ScanTracker.Add(Me)
                    ' A new label per run replaces any label set through TipLabel. Its TextChanged
                    ' is forwarded as TipTextChanged, raised on the scanning thread.
                    m_TipLabel = New Label
                    AddHandler m_TipLabel.TextChanged, AddressOf TipSend_TextChanged
                    StartScan()
                    ' Only reached when StartScan returns normally. Other exceptions skip this
                    ' text but still run the Finally below.
                    m_TipLabel.Text = ResourceStrings.GetScanDoneText()
                Catch ex As ScanCancelException
                    m_TipLabel.Text = ResourceStrings.GetScanAbortedText()
                    Return
                End Try
            Finally
                SyncLock m_RunLock
                    If runId = m_RunId Then
                        ScanTracker.Remove(Me)
                        scanningThread = Nothing
                        m_IsRunning = False
                    End If
                End SyncLock
                ' Raised after every run, including cancelled, failed and superseded ones, and
                ' outside the lock.
                RaiseEvent Done(Me, EventArgs.Empty)
            End Try
        End Sub

        Private Sub TipSend_TextChanged( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)
            RaiseEvent TipTextChanged(Me, EventArgs.Empty)
        End Sub

        Protected Sub ThrowIfCancelled()
            ' Reads the flag cleared by StopScanning, so a cancel takes effect at the next check
            ' rather than immediately.
            If Not m_IsRunning Then
                Throw New ScanCancelException
            End If
            System.Threading.Thread.Sleep(0) 'gives the thread to the next queued thread
        End Sub

        Public Sub StopScanning() Implements IScanEvents(Of T).StopScanning
            m_IsRunning = False
        End Sub

        ''' <summary>
        ''' Setting False has the same effect as StopScanning.
        ''' </summary>
        Public Property IsRunning() As Boolean Implements IScanEvents(Of T).IsRunning
            Get
                Return m_IsRunning
            End Get
            Set(ByVal value As Boolean)
                m_IsRunning = value
            End Set
        End Property

        Public Sub CancelScan() Implements IScanEvents(Of T).CancelScan
            StopScanning()
        End Sub

        Public Function GetScanThread() As System.Threading.Thread Implements IScanEvents(Of T).GetScanThread
            Return scanningThread
        End Function

        Public Sub RaiseResultFound(ByVal resoult As T)
            RaiseEvent FoundOrRemoved(Me, resoult)
        End Sub


        Protected Sub New()

        End Sub
    End Class
End Namespace
