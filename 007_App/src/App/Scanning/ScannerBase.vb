Imports System.Threading

Namespace App.Scanning
    ''' <summary>
    '''     Rodicovska trida pro vsechny iteratory.
    ''' </summary>
    ''' <remarks></remarks>
    Public MustInherit Class ScannerBase(Of T As System.EventArgs)
        Inherits ScanTask
        Implements IScanner(Of T)

#Region " Eventy "
        ''' <summary>
        '''     Skonceni prohledavani
        ''' </summary>
        ''' <remarks></remarks>
        Public Event Done As EventHandler Implements IScanner(Of T).Done

        ''' <summary>
        '''     Pro vse stejna udalost oznamujici nalezeni polozky
        ''' </summary>
        ''' <remarks></remarks>
        Public Event FoundOrRemoved As EventHandler(Of T) Implements IScanner(Of T).FoundOrRemoved

        ''' <summary>
        '''     Zmena textu stavoveho labelu
        ''' </summary>
        ''' <remarks></remarks>
        Public Event TipTextChanged As EventHandler Implements IScanner(Of T).TipTextChanged
#End Region

        ''' <summary>
        ''' Doubles as the stop flag. StopScanning clears it, and the next ThrowIfStopped then
        ''' throws AbortSignal.
        ''' </summary>
        Private isScanRunning As Boolean
        Private statusLabel As System.Windows.Forms.Label
        Private scanThread As Thread
        ''' <summary>
        ''' Chooses a thread pool thread instead of a dedicated thread for parallel runs. The
        ''' constructor sets it to False.
        ''' </summary>
        Protected isBackground As Boolean
        Private runId As Integer
        Private ReadOnly runLock As New Object

#Region " Property "

        ''' <summary>
        '''     Pokud iterator bezi, tak tip obsahuje aktualni text
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property TipText() As String Implements IScanner(Of T).TipText
            Get
                ' Valid only once ScanWorker or SetStatusLabel has supplied a label.
                Return statusLabel.Text
            End Get
        End Property

        ''' <summary>
        '''     Ukazuje na progress tip
        ''' </summary>
        ''' <remarks></remarks>
        Public Function GetStatusLabel() As System.Windows.Forms.Label
            Return statusLabel
        End Function

        Public Sub SetStatusLabel(ByVal value As System.Windows.Forms.Label)
            statusLabel = value
        End Sub

#End Region

#Region " Spusteni iteru "
        ''' <summary>
        '''     Spusti prohledavani, pripadne v novem threadu
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub StartScanning(ByVal paralel As Boolean) Implements IScanner(Of T).StartScanning
            ' Oznaceni ze je to spusteny
            Dim thisRun As Integer
            SyncLock runLock
                runId += 1
                thisRun = runId
                isScanRunning = True
            End SyncLock
            Dim workerThread As Thread
            ' The running flag is set before any thread starts, so StopScanning called right after
            ' StartScanning is still seen. A non-parallel run blocks the caller until Done has
            ' been raised.
            If paralel = False Then
                ScanWorker(thisRun)
                Exit Sub
            End If
            If isBackground = True Then
                System.Threading.ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf ScanWorker), thisRun)
            Else
                workerThread = New Thread(New ParameterizedThreadStart(AddressOf ScanWorker))
                ' A background thread, so an unfinished scan does not keep the process alive.
                workerThread.IsBackground = True
                workerThread.Priority = ThreadPriority.Normal
                workerThread.Start(thisRun)
            End If

        End Sub

        ''' <summary>
        '''     Hlavni metoda iteru
        ''' </summary>
        ''' <param name="state"></param>
        ''' <remarks></remarks>
        Protected Sub ScanWorker(ByVal state As Object)
            Dim thisRun As Integer = runId
            If TypeOf state Is Integer Then thisRun = CInt(state)
            Try
                ' Zapamatovani si threadu pro dalsi operace
                scanThread = System.Threading.Thread.CurrentThread
                ' Pridani iteratoru do seznamu
                ActiveScans.Register(Me)
                ' Every run creates a new label, replacing any label given through SetStatusLabel.
                ' Its Text serves as the progress channel and is forwarded as TipTextChanged.
                statusLabel = New System.Windows.Forms.Label
                AddHandler statusLabel.TextChanged, AddressOf OnStatusTextChanged
                StartScan()
                ' Pokud bezi az do konce tak probehlo vse dobre
                statusLabel.Text = ResourceText.ScanFinished()
            Catch ex As AbortSignal
                ' Reached when StopScanning cleared the flag and a later ThrowIfStopped threw.
                statusLabel.Text = ResourceText.ScanAborted()
            Finally
                ' Done is always raised, whatever way the scan ends; a run that a newer run has
                ' replaced leaves the registration, thread and flag to that newer run.
                SyncLock runLock
                    If thisRun = runId Then
                        ActiveScans.Unregister(Me)
                        scanThread = Nothing
                        isScanRunning = False
                    End If
                End SyncLock
                ' Informovani o konci scanovani
                RaiseEvent Done(Me, EventArgs.Empty)
            End Try
        End Sub

        ''' <summary>
        '''     Preposle zmenu textu stavoveho labelu
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub OnStatusTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent TipTextChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        '''     Zajistime aby se pri abortu objekt zastavil
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub ThrowIfStopped()
            ' The only place a stop request takes effect, so derived scans must call it often.
            ' Otherwise it just yields the time slice.
            If isScanRunning = False Then
                Throw New AbortSignal
            Else
                System.Threading.Thread.Sleep(0)
            End If
        End Sub

        ''' <summary>
        '''     Oznacuje ze scanovaci metoda se ma uz ukoncit
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub StopScanning() Implements IScanner(Of T).StopScanning
            ' Cooperative only: the thread is not interrupted. The scan ends at its next
            ' ThrowIfStopped.
            isScanRunning = False
        End Sub

        Public Property IsRunning() As Boolean Implements IScanner(Of T).IsRunning
            Get
                Return isScanRunning
            End Get
            Set(ByVal value As Boolean)
                ' Setting False has the same effect as StopScanning.
                isScanRunning = value
            End Set
        End Property

        ''' <summary>
        '''     Alias
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub [Stop]() Implements IScanner(Of T).Stop

            StopScanning()

        End Sub

        ''' <summary>
        '''     Vrati thread kterym bezi, pokud bezi
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetScanThread() As System.Threading.Thread Implements IScanner(Of T).GetScanThread
            Return scanThread
        End Function

#End Region

#Region " Propagate "
        ''' <summary>
        '''     Oznami nalezeni polozky
        ''' </summary>
        ''' <param name="info"></param>
        ''' <remarks></remarks>
        Public Sub RaiseFoundOrRemoved(ByVal info As T)

            ' Raised on the scanning thread, so handlers that touch controls must marshal to the
            ' UI thread.
            RaiseEvent FoundOrRemoved(Me, info)

        End Sub

#End Region

        Protected Sub New()
            MyBase.New()
            isBackground = False
        End Sub

    End Class
End Namespace
