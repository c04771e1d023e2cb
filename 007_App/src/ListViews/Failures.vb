' Runs a derived class's StartScan on a background worker that can be cancelled, and adds a
' registry layer that checks keys and reports findings. StartScanning increments runGeneration and
' hands the number to the worker. RunScanLoop and CheckRunning compare that number and the current
' thread, so a worker left over from an older run aborts itself and never clears a newer run's
' state. Findings go out through FoundOrRemoved, progress text through TipTextChanged and the end
' of each run through Done, all raised on the worker thread. RegistryRuleBase serializes its key
' checks with one lock and drops filtered records before raising them.
Imports System.Threading
Imports Microsoft.Win32

Namespace ListViews
#Region "Scanner"
    Partial Public MustInherit Class ScannerBase(Of T As EventArgs)
        Implements IStopper, Removal.ICheckItemSource(Of T)

        Public Event Done As EventHandler

        Public Event FoundOrRemoved As EventHandler(Of T)

        Public Event TipTextChanged As EventHandler

        ''' <summary>
        ''' Set by StartScanning and read by CheckRunning. It is cleared by StopScanning or by the
        ''' current run's worker when it exits.
        ''' </summary>
        Private running As Boolean
        Private workerThread As Thread
        ''' <summary>
        ''' Incremented once per started run. Example: the first run passes 1 and a restart passes
        ''' 2, so a leftover worker holding 1 no longer matches.
        ''' </summary>
        Private runGeneration As Integer
        Private tipLabel As Label
        ''' <summary>
        ''' Derived classes set this to choose a pool thread instead of a dedicated background
        ''' thread.
        ''' </summary>
        Protected useThreadPool As Boolean

        Public ReadOnly Property TipText() As String
            Get
                ' Nothing until a run or SetTipLabel assigns a label.
                Return tipLabel.Text
            End Get
        End Property

        Public Function GetTipLabel() As Label
            Return tipLabel
        End Function

        Public Sub SetTipLabel(ByVal value As Label)
            tipLabel = value
        End Sub

        Public Sub StartScanning() Implements Removal.ICheckItemSource(Of T).StartScanning
            ' A call while running does nothing. StopScanning must clear running before a new
            ' generation can start.
            If Not (running) Then
                running = True
                runGeneration += 1
                ' Cleared so that CheckRunning in any older worker sees a different thread and
                ' aborts. The new worker stores itself here.
                workerThread = Nothing
                If (useThreadPool) Then
                    ' RunScanLoop takes an Object so it fits both the pool callback and the thread
                    ' start. State carries the generation number of this run.
                    ThreadPool.QueueUserWorkItem(AddressOf RunScanLoop, runGeneration)
                Else
                    Dim th As New Thread(AddressOf RunScanLoop)
                    ' A background thread does not keep the process alive on exit.
                    th.IsBackground = True
                    th.Priority = ThreadPriority.Normal
                    th.Start(runGeneration)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Finally always unregisters the worker and raises Done, on the scanning thread; it clears
        ''' the flag only if no newer run has started. UI handlers must marshal to the UI thread
        ''' themselves.
        ''' </summary>
        Protected Sub RunScanLoop(ByVal state As Object)
            Try
                ' A worker that starts after a newer run began does not take that run's place.
                If (CInt(state) = runGeneration) Then workerThread = Thread.CurrentThread
                WorkerRegistry.Register(Me)
                ' Each run replaces tipLabel with a new Label, so a label given through
                ' SetTipLabel is dropped once the worker starts.
                tipLabel = New Label
                AddHandler tipLabel.TextChanged, AddressOf OnTipLabelTextChanged
                StartScan()
                ' Reached only when StartScan returns normally.
                tipLabel.Text = Z.ResourceText.WorkCompleted()
            Catch ex As Removal.ScanAbortException
                tipLabel.Text = Z.ResourceText.WorkTerminated()
                ' Exit Sub inside Try still runs the Finally block.
                Exit Sub
            Catch ex As Exception
                ' Any other failure ends this scan only: it is logged and the scan is reported as
                ' ended, as an abort is.
                ErrorLogger.Log(ex)
                tipLabel.Text = Z.ResourceText.WorkTerminated()
            Finally
                WorkerRegistry.Unregister(Me)
                If (CInt(state) = runGeneration) Then
                    workerThread = Nothing
                    running = False
                End If
                RaiseEvent Done(Me, EventArgs.Empty)
            End Try
        End Sub

        Private Sub OnTipLabelTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent TipTextChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Cancellation is cooperative: StartScan must call this regularly. StopScanning only
        ''' clears the flag, and the abort happens at the next call here, as it does for a run that a
        ''' newer run has replaced.
        ''' </summary>
        Protected Sub CheckRunning()
            ' Aborts when the run was stopped or this thread is not the registered worker. One
            ' example is an old worker after a restart; another is a worker whose generation did
            ' not match, so it never registered.
            If Not (running) OrElse (workerThread IsNot Thread.CurrentThread) Then Throw New Removal.ScanAbortException()
            ' Yields between checks so other threads get time.
            Thread.Sleep(0)
        End Sub

        Public Sub StopScanning() Implements Removal.ICheckItemSource(Of T).StopScanning
            running = False
        End Sub

        Public ReadOnly Property IsRunning() As Boolean Implements Removal.ICheckItemSource(Of T).IsRunning
            Get
                Return running
            End Get
        End Property

        Public Sub [Stop]() Implements IStopper.Stop
            StopScanning()
        End Sub

        Public Function GetThread() As Thread Implements Removal.ICheckItemSource(Of T).GetThread
            ' Nothing before the worker registers itself and after the current run ends.
            Return workerThread
        End Function

        Public Sub RaiseFoundOrRemoved(ByVal item As T)
            RaiseEvent FoundOrRemoved(Me, item)
        End Sub

        Protected Sub New()
        End Sub

    End Class
#End Region
End Namespace

Namespace Scanning
    Public MustInherit Class RegistryRuleBase
        Inherits Global.ListViews.ScannerBase(Of Removal.RegistryItemFoundEventArgs)

        ''' <summary>
        ''' True from the constructor, so records are marked for removal unless a derived class
        ''' clears it.
        ''' </summary>
        Protected markForRemoval As Boolean

#Region "Registry"

        ''' <summary>
        ''' The lock on the type serializes these checks across all instances. The key passes only
        ''' with no subkeys and fewer than two values. Reading the DataDefault-named value, with
        ''' that same text as the fallback, must give back that text, and every value name must
        ''' match it. Example: one subkey gives False, and a single value under any other name gives
        ''' False in the loop. A missing key makes SubKeyCount throw, and the general handler logs
        ''' this and returns False.
        ''' </summary>
        Protected Function IsEmptyKey(ByVal root As RegistryKey, ByVal subKeyName As String) As Boolean
            SyncLock GetType(RegistryRuleBase)
                Try
                    Dim key As RegistryKey = root.OpenSubKey(subKeyName, False)
                    Try
                        If (key.SubKeyCount = 0) Then
                            If ((key.ValueCount < 2) AndAlso (key.GetValue(Z.ResourceText.DataDefault(), Z.ResourceText.DataDefault()) = Z.ResourceText.DataDefault())) Then
                                For Each valueName As String In key.GetValueNames
                                    If Not (valueName = Z.ResourceText.DataDefault()) Then Return False
                                Next
                                Return True
                            End If
                            Return False
                        End If
                        Return False
                    Finally
                        ' Runs on every return path inside the Try, so the key is closed even
                        ' after an early Return.
                        If Not (key Is Nothing) Then key.Dispose()
                    End Try
                Catch ex As Removal.ScanAbortException
                    ' Rethrown so that cancellation is neither logged nor turned into False.
                    Throw
                Catch ex As Exception
                    ErrorReporter.LogError(ex)
                    Return False
                End Try
            End SyncLock
        End Function

        ''' <summary>
        ''' Unlike IsEmptyKey, subkeys are not counted, a missing key returns False without logging,
        ''' and the DataDefault-named value must be absent rather than equal to its own text.
        ''' </summary>
        Protected Function IsDefaultOnlyKey(ByVal root As RegistryKey, ByVal subKeyName As String) As Boolean
            SyncLock GetType(RegistryRuleBase)
                Try
                    Using key As RegistryKey = root.OpenSubKey(subKeyName, False)
                    If (key Is Nothing) Then Return False
                    If ((key.ValueCount < 2) AndAlso (key.GetValue(Z.ResourceText.DataDefault(), Nothing) Is Nothing)) Then
                        For Each valueName As String In key.GetValueNames
                            If Not (valueName = Z.ResourceText.DataDefault()) Then Return False
                        Next
                        Return True
                    End If
                    Return False
                    End Using
                Catch ex As Removal.ScanAbortException
                    Throw
                Catch ex As Exception
                    ErrorReporter.LogError(ex)
                    Return False
                End Try
            End SyncLock
        End Function

        ''' <summary>
        ''' Reads of one key that close the key again. A missing key makes the subkey and default
        ''' reads throw; a default value that can't convert to String throws too.
        ''' </summary>
        Protected Shared Function ClassesKeyExists(ByVal keyPath As String) As Boolean
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                Return key IsNot Nothing
            End Using
        End Function

        Protected Shared Function ReadSubKeyNames(ByVal root As RegistryKey, ByVal keyPath As String) As String()
            Using key As RegistryKey = root.OpenSubKey(keyPath)
                ' The names array is computed before Using closes the key.
                Return key.GetSubKeyNames()
            End Using
        End Function

        Protected Shared Function ReadClassesDefault(ByVal keyPath As String) As String
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                Return CStr(key.GetValue(Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText()))
            End Using
        End Function

        Protected Sub AddRecord(ByVal rootName As String, ByVal keyPath As String, ByVal valueName As String, ByVal data As String, ByVal description As String)
            Dim item As Removal.RegistryItemFoundEventArgs = New Removal.RegistryItemFoundEventArgs(rootName, keyPath, valueName, data, description)
            ' Excluded records are dropped silently, after their event args are already built.
            If (m.DuplicateFilter.IsExcluded(rootName, keyPath)) Then Exit Sub
            If (Me.markForRemoval) Then item.IsRemove = True
            ' Listeners run on the calling thread, which is the worker during a scan.
            RaiseFoundOrRemoved(item)
        End Sub

        Protected Sub AddRecordWithFlag(ByVal rootName As String, ByVal keyPath As String, ByVal valueName As String, ByVal data As String, ByVal description As String, ByVal flag As String)
            ' Same steps as AddRecord, with the extra flag carried in the event args.
            Dim item As Removal.RegistryItemFoundEventArgs = New Removal.RegistryItemFoundEventArgs(rootName, keyPath, valueName, data, description, flag)
            If (m.DuplicateFilter.IsExcluded(rootName, keyPath)) Then Exit Sub
            If (Me.markForRemoval) Then item.IsRemove = True
            RaiseFoundOrRemoved(item)
        End Sub
#End Region

        Protected Sub New()
            MyBase.New()
            markForRemoval = True
        End Sub

    End Class
End Namespace
