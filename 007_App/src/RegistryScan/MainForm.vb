' Presents the registry scan page. The constructor loads every scanner into ScanItemControl rows.
' A confirmed link click, or IApplyable.ApplyChanges, calls Scan on each row on a worker thread. A
' second link, enabled only when something was found, applies the rows' changes and restarts the
' session. The scanner base runs a subclass's StartScan on the caller's thread, a pool thread or a
' background thread, stops when its running flag is cleared, and reports each RegistryIssue
' through FoundOrRemoved; one scanner checks path values under a LocalMachine key, the other
' checks key trees in LocalMachine and CurrentUser.
Imports System.Threading
Imports NorlaRia.Base
Imports NorlaRia.Implementation

Namespace RegistryScan
Public Class MainForm
    Implements NorlaRia.Base.IApplyable

    Private m_LogSearch As ScannerCollection
    ''' <summary>
    ''' One row per loaded scanner, in the same order, so row i wraps m_LogSearch.Scanners(i); both
    ''' scanning and repairing walk this array front to back.
    ''' </summary>
    Private m_LogLoadActions As ScanItemControl()

    Public Sub New()
        InitializeComponent()
        Me.BuildTreeView()

        Me.m_LinkClear.LinkColor = Theme.LinkColor
        Me.m_LinkShow.LinkColor = Theme.LinkColor

        Me.HelpTopic = NorlaRia.Implementation.HL.HelpTopics.Find(ScanStrings.PageHelpTopic())
    End Sub

    ''' <summary>
    ''' Creates and fills the scanner collection after ScannerFactory.Initialize, gives each scanner
    ''' a ScanItemControl tagged with ScanItemTagFormat formatted with its index, and adds all rows
    ''' to m_ListView in one call.
    ''' </summary>
    Private Sub BuildTreeView()
        Me.m_LogSearch = New ScannerCollection()
        ScannerFactory.Initialize()
        Me.m_LogSearch.LoadScanners()
        ' The bound is Count - 1, so the array has exactly Count slots: three scanners give
        ' indices 0 to 2, and no scanners give an empty array, so the loop never runs.
        Me.m_LogLoadActions = New ScanItemControl(Me.m_LogSearch.Scanners.Count - 1) {}
        For l_Index As Integer = 0 To Me.m_LogLoadActions.Length - 1
            Me.m_LogLoadActions(l_Index) = New ScanItemControl(Me.m_LogSearch.Scanners(l_Index), New ScanTag(String.Format(ScanStrings.ScanItemTagFormat(), l_Index)))
        Next
        Me.m_ListView.AddControls(Me.m_LogLoadActions)
    End Sub

    Private Sub m_LinkClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If MessageHelper.Show(ScanStrings.ConfirmScan()) = DialogResult.Yes Then
            Me.ClearLogsClick()
        End If
    End Sub

    ''' <summary>
    ''' Starts a scan: stores the current time under LastScanKey as culture-formatted text, disables
    ''' the start link so it cannot be clicked again mid-scan, and hands the work to ClearLogsThread
    ''' so the UI thread returns at once.
    ''' </summary>
    Private Sub ClearLogsClick()
        SettingsStore.SetValue(ScanStrings.LastScanKey(), DateTime.Now.ToString)
        ScanLog.Write(ScanStrings.LastScanKey())
        Me.m_LinkClear.Enabled = False
        ' IsBackground stays at its default of False, so a running scan keeps the process alive
        ' until it ends.
        Dim l_LogClearThread As New Thread(AddressOf Me.ClearLogsThread)
        l_LogClearThread.Start()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and shows each row's checkbox text as progress. The UI links are
    ''' touched only through BeginInvoke, because those controls belong to the UI thread.
    ''' </summary>
    Private Sub ClearLogsThread()
        Try
            ProgressDisplay.Start(ScanStrings.ScanProgressTitle())
            Dim l_LogsFound As Boolean = False
            For Each l_LogLoadAction As ScanItemControl In Me.m_LogLoadActions
                ProgressDisplay.Report(ScanStrings.ScanProgressPrefix() & CType(l_LogLoadAction.m_CheckboxMain, Control).Text)
                ' Becomes True at the first row whose Scan returns True and never goes back;
                ' results False, True, False end as True.
                l_LogsFound = If(l_LogLoadAction.Scan(), True, l_LogsFound)
                Thread.Sleep(0)
            Next
            If l_LogsFound Then
                ' The show link is enabled only when some row found something.
                Me.m_LinkShow.BeginInvoke(New MethodInvoker(AddressOf Me.EnableShowLink))
            End If
        Catch l_Exception As Exception
            ProgressDisplay.Finish()
            MessageHelper.Show(l_Exception)
        Finally
            ProgressDisplay.Finish()
            ' Runs whether the loop finished or threw, so the start link is re-enabled once the
            ' worker ends; a throwing row skips the rows after it.
            Me.m_LinkClear.BeginInvoke(New MethodInvoker(AddressOf Me.EnableClearLink))
        End Try
    End Sub

    Private Sub EnableShowLink()
        Me.m_LinkShow.Enabled = True
    End Sub

    Private Sub EnableClearLink()
        Me.m_LinkClear.Enabled = True
    End Sub

    ''' <summary>
    ''' Unregistered copies only get the modal ReportForm. Otherwise, after a Yes, every row applies
    ''' its changes in order, then the session is restarted and the application exits.
    ''' </summary>
    Private Sub m_LinkShow_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            If Not Licensing.IsRegistered() Then
                Dim l_LittleBoySwitchEnv As New ReportForm
                l_LittleBoySwitchEnv.ShowDialog()
                Return
            End If

            If MessageHelper.Show(ScanStrings.ConfirmRepair()) = DialogResult.Yes Then
                Try
                    ' If one row throws, the rows before it stay applied, the rest are skipped,
                    ' the error is shown, and no restart happens.
                    For Each l_LogLoadAction As ScanItemControl In Me.m_LogLoadActions
                        l_LogLoadAction.ApplyChanges()
                    Next
                Catch l_Exception As Exception
                    MessageHelper.Show(l_Exception)
                    Return
                End Try

                MessageHelper.Inform(ScanStrings.RepairDone())
                ' Reached only when every row applied without an exception.
                SessionControl.Finish(SessionControl.FinishMode.Restart)
                Application.Exit()
            End If
        Catch l_exception As Exception
            MessageHelper.Show(l_exception)
        End Try
    End Sub

    ''' <summary>
    ''' IApplyable.ApplyChanges is mapped to starting a scan, the same path as a confirmed click but
    ''' without the question.
    ''' </summary>
    Public Sub RunCleanupCommand() Implements NorlaRia.Base.IApplyable.ApplyChanges
        Me.ClearLogsClick()
    End Sub

End Class

#Region " Scanner Base "
''' <summary>
''' T is the event data sent with FoundOrRemoved. StartScanning picks the thread, and RunScan wraps
''' the subclass's StartScan with registration, a status label and Done. CheckCancelled turns a
''' cleared running flag into a StopException.
''' </summary>
Public MustInherit Class RegistryScannerBase2(Of T As EventArgs)
    Inherits NorlaRia.Implementation.WorkerBase
    Implements IRegistryScanner(Of T)

    Public Event Done As EventHandler
    Public Event FoundOrRemoved As EventHandler(Of T) Implements IRegistryScanner(Of T).FoundOrRemoved
    Public Event TipTextChanged As EventHandler Implements IRegistryScanner(Of T).TipTextChanged

    Public ReadOnly Property TipText() As String
        Get
            Return m_TipLabel.Text
        End Get
    End Property

    Public Property StatusLabel() As Label Implements IRegistryScanner(Of T).TipLabel
        Get
            Return m_TipLabel
        End Get
        Set(ByVal Value As Label)
            m_TipLabel = Value
        End Set
    End Property

    ''' <summary>
    ''' With paralel False, the scan runs to completion on the caller's thread before this returns.
    ''' With True, it returns at once and the scan runs on a pool thread if m_IsThreadPoolThread is
    ''' set, otherwise on a new background thread that does not keep the process alive.
    ''' </summary>
    Public Sub StartScanning(ByVal paralel As Boolean) Implements IRegistryScanner(Of T).StartScanning
        ' Set before dispatch, so IsRunning already reads True when this returns.
        Me.m_IsRunning = True
        If paralel Then
            If Me.m_IsThreadPoolThread Then
                ThreadPool.QueueUserWorkItem(AddressOf Me.RunScan)
            Else
                Dim l_LoggerScan As New Thread(AddressOf Me.RunScan)
                l_LoggerScan.IsBackground = True
                l_LoggerScan.Priority = ThreadPriority.Normal
                l_LoggerScan.Start()
            End If
        Else
            RunScan(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Records the owning thread, registers with WorkerRegistry, creates a fresh status label whose
    ''' text changes raise TipTextChanged, and runs StartScan. The state argument is ignored; the
    ''' signature only matches the pool and thread start delegates. A label assigned through
    ''' StatusLabel earlier is replaced here.
    ''' </summary>
    Protected Sub RunScan(ByVal l_Tag As Object)
        Try
            Me.m_OwnerThread = Thread.CurrentThread
            WorkerRegistry.Register(Me)

            Me.m_TipLabel = New Label
            AddHandler Me.m_TipLabel.TextChanged, AddressOf TipLabel_TextChanged

            Me.StartScan()

            Me.m_TipLabel.Text = ScanStrings.StatusFinished()
        Catch l_Cancel As StopException
            Me.m_TipLabel.Text = ScanStrings.StatusCancelled()
            Return
        Finally
            ' Runs on every exit, so the registration, owner thread and running flag are reset,
            ' and Done is raised on the scanning thread even after a cancel or an error.
            WorkerRegistry.Unregister(Me)
            Me.m_OwnerThread = Nothing
            Me.m_IsRunning = False
            RaiseEvent Done(Me, EventArgs.Empty)
        End Try
    End Sub

    Private Sub TipLabel_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent TipTextChanged(Me, EventArgs.Empty)
    End Sub

    ' Tato funkce ma za ikol neprerusit prohledavani, pokud to nevyzaduje 
    ' uzivatel. Zajistuje kooperativni schedulling - povoleni dalsich threadu 
    ' pred prerusenim.
    Protected Sub CheckCancelled()
        ' StopScanning only clears m_IsRunning; the scan notices at its next call here. The
        ' StopException passes through the subclasses' catch blocks, which rethrow it, up to
        ' RunScan.
        If Not Me.m_IsRunning Then Throw New StopException
        System.Threading.Thread.Sleep(0)
    End Sub

    ''' <summary>
    ''' Does not wait for the scan thread; Done signals when the scan has actually ended.
    ''' </summary>
    Public Sub StopScanning() Implements IRegistryScanner(Of T).StopScanning
        Me.m_IsRunning = False
    End Sub

    Public Property IsRunning() As Boolean Implements IRegistryScanner(Of T).IsRunning
        Get
            Return Me.m_IsRunning
        End Get
        Set(ByVal Value As Boolean)
            Me.m_IsRunning = Value
        End Set
    End Property

    Public Sub StopScanningCommand() Implements IRegistryScanner(Of T).Close
        Me.StopScanning()
    End Sub

    Public Function GetScanThread() As System.Threading.Thread Implements IRegistryScanner(Of T).OwnerThread
        Return Me.m_OwnerThread
    End Function

    Public Sub RaiseResultFound(ByVal instance As T)
        RaiseEvent FoundOrRemoved(Me, instance)
    End Sub

    Protected MustOverride Sub StartScan()

#Region " Private Members "
    Private m_IsRunning As Boolean
    Private m_OwnerThread As Thread
    Private m_TipLabel As Label
    Protected m_IsThreadPoolThread As Boolean
#End Region
End Class
#End Region

#Region " Registry Loader Object "
Public MustInherit Class RegistryScannerBase
    Inherits RegistryScannerBase2(Of RegistryIssue)

    Protected m_TrialTimeExpired As Boolean

    ''' <summary>
    ''' True only when the subkey exists, has no subkeys and fewer than two values, every value name
    ''' equals DefaultValueName, and the default-named value is absent or holds its own name. A
    ''' subkey with one child key gives False.
    ''' </summary>
    Protected Function IsEmptyRegistryKey(ByVal parent As Microsoft.Win32.RegistryKey, ByVal key As String) As Boolean
        ' Locking on the type object serializes these key tests across all scanner instances and
        ' threads; HasOnlyDefaultValue takes the same lock.
        SyncLock (GetType(RegistryScannerBase))
            Try
                Dim l_Key As Microsoft.Win32.RegistryKey = parent.OpenSubKey(key, False)
                Try
                    If l_Key.SubKeyCount = 0 Then
                        ' With the name as fallback, the comparison holds both when the value is
                        ' missing and when it stores that very name.
                        If l_Key.ValueCount < 2 AndAlso l_Key.GetValue(ScanStrings.DefaultValueName(), ScanStrings.DefaultValueName()) = ScanStrings.DefaultValueName() Then
                            Dim l_ValueName As String
                            For Each l_ValueName In l_Key.GetValueNames()
                                If l_ValueName <> ScanStrings.DefaultValueName() Then
                                    Return False
                                End If
                            Next
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                Finally
                    If Not (l_Key Is Nothing) Then l_Key.Dispose()
                End Try
            Catch l_Cancel As StopException
                Throw
            Catch l_Exception As Exception
                MessageHelper.Log(l_Exception)
                Return False
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Unlike IsEmptyRegistryKey, this ignores subkeys and returns False for a missing key. It
    ''' passes only with fewer than two values, nothing under DefaultValueName, and no value under
    ''' another name, so one differently named value fails in the loop.
    ''' </summary>
    Protected Function HasOnlyDefaultValue(ByVal parent As Microsoft.Win32.RegistryKey, ByVal key As String) As Boolean
        SyncLock (GetType(RegistryScannerBase))
            Try
                Using l_Key As Microsoft.Win32.RegistryKey = parent.OpenSubKey(key, False)
                If l_Key Is Nothing Then
                    Return False
                Else
                    If l_Key.ValueCount < 2 AndAlso l_Key.GetValue(ScanStrings.DefaultValueName(), Nothing) Is Nothing Then
                        Dim l_ValueName As String
                        For Each l_ValueName In l_Key.GetValueNames()
                            If l_ValueName <> ScanStrings.DefaultValueName() Then
                                Return False
                            End If
                        Next
                        Return True
                    Else
                        Return False
                    End If
                End If
                End Using
            Catch l_Cancel As StopException
                Throw
            Catch l_Exception As Exception
                MessageHelper.Log(l_Exception)
                Return False
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Builds the issue, then drops it when ExclusionList matches. Callers here pass the hive name
    ''' as subkey and the key path as itemName. When m_TrialTimeExpired is True, the issue is
    ''' flagged through m_NeedsAction before it is raised.
    ''' </summary>
    Protected Sub ReportEntry(ByVal subkey As String, ByVal itemName As String, ByVal itemValueName As String, ByVal itemValue As String, ByVal info As String)
        Dim l_DLogSearchItem As New RegistryIssue(subkey, itemName, itemValueName, itemValue, info)
        If ExclusionList.IsExcluded(subkey, itemName) Then Return
        If m_TrialTimeExpired Then l_DLogSearchItem.m_NeedsAction = True

        Me.RaiseResultFound(l_DLogSearchItem)
    End Sub

    Protected Sub ReportEntry(ByVal subkey As String, ByVal itemName As String, ByVal itemValueName As String, ByVal itemValue As String, ByVal info As String, ByVal regSubkeyUse As String)
        Dim l_DLogSearchItem As New RegistryIssue(subkey, itemName, itemValueName, itemValue, info, regSubkeyUse)
        If ExclusionList.IsExcluded(subkey, itemName) Then Return
        If m_TrialTimeExpired Then l_DLogSearchItem.m_NeedsAction = True

        Me.RaiseResultFound(l_DLogSearchItem)
    End Sub
End Class
#End Region

''' <summary>
''' Treats the data of each value under ValueScanKeyPath in LocalMachine as a path and reports the
''' values that PathValidator rejects; the key is kept in a field so Finally can close it.
''' </summary>
Public Class RegistryValueScanner
    Inherits RegistryScannerBase

    Protected Overrides Sub StartScan()
        Me.ScanValues()
    End Sub

    Public Sub ScanValues()
        StatusLabel.Text = ScanStrings.ValueScanStarting()

        StatusLabel.Refresh()
        Me.CheckCancelled()
        Try
            m_CurrentRegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ScanStrings.ValueScanKeyPath())
            Dim l_ExtensionName As String
            For Each l_ExtensionName In m_CurrentRegistryKey.GetValueNames
                m_CurrentValueName = l_ExtensionName
                StatusLabel.Text = ScanStrings.ValueScanPrefix() & m_CurrentValueName
                StatusLabel.Refresh()
                Me.CheckCancelled()
                Try
                    Dim l_ExtensionValue As String = CStr(m_CurrentRegistryKey.GetValue(m_CurrentValueName, ScanStrings.DefaultValueName()))
                    If PathValidator.IsInvalidPath(l_ExtensionValue) Then
                        ReportEntry(ScanStrings.LocalMachineName(), ScanStrings.ValueScanKeyPath(), m_CurrentValueName, l_ExtensionValue, ScanStrings.ValueScanInfo())
                    ElseIf PathValidator.IsInvalidPath(String.Concat(System.IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), ScanStrings.SystemFolderSeparator(), l_ExtensionValue)) Then
                        ReportEntry(ScanStrings.LocalMachineName(), ScanStrings.ValueScanKeyPath(), m_CurrentValueName, l_ExtensionValue, ScanStrings.ValueScanInfo())
                    End If
                Catch l_Cancel As StopException
                    Throw
                Catch l_Exception As Exception
                    MessageHelper.Log(l_Exception)
                End Try
            Next
        Catch l_Cancel As StopException
            Throw
        Catch l_Exception As Exception
            MessageHelper.Log(l_Exception)
        Finally
            If Not (m_CurrentRegistryKey Is Nothing) Then m_CurrentRegistryKey.Close()
        End Try
    End Sub

#Region " Private Members "
    Private m_CurrentRegistryKey As Microsoft.Win32.RegistryKey
    Private m_CurrentValueName As String
#End Region
End Class

''' <summary>
''' Looks below KeyScanPath in LocalMachine and then CurrentUser for key trees in which every key
''' passes HasOnlyDefaultValue, and reports the top key of each such tree.
''' </summary>
Public Class RegistryKeyScanner
    Inherits RegistryScannerBase

    ''' <summary>
    ''' ANDs the key's result into CommonExtensionMapping, so one failing key makes the flag False
    ''' for the rest of the tree; a missing key also gives False.
    ''' </summary>
    Private Overloads Sub EstimateIfCountinue(ByVal parent As Microsoft.Win32.RegistryKey, ByVal paKey As String)
        Try
            Me.CheckCancelled()
            StatusLabel.Text = ScanStrings.KeyCheckPrefix() & paKey
            StatusLabel.Refresh()
            CommonExtensionMapping = CommonExtensionMapping And Me.HasOnlyDefaultValue(parent, paKey)
        Catch l_Cancel As StopException
            Throw
        Catch l_Exception As Exception
            MessageHelper.Log(l_Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every descendant depth first, always opening from the hive root with the full
    ''' concatenated path. Each child is checked before it is descended into; the walk goes on after
    ''' the flag is False, and an error in one child still lets its siblings be visited.
    ''' </summary>
    Private Overloads Sub FindAndEvaluate(ByVal parent As Microsoft.Win32.RegistryKey, ByVal paKey As String)
        Try
            If paKey = ScanStrings.SkippedKeyPath() Then Return ' Vyber jenom jine nez standardni moznosti

            Using l_Key As Microsoft.Win32.RegistryKey = parent.OpenSubKey(paKey)
            If l_Key Is Nothing Then Return

            Dim l_ExtensionSubKey As String

            For Each l_ExtensionSubKey In l_Key.GetSubKeyNames()
                Try
                    Me.CheckCancelled()
                    StatusLabel.Text = ScanStrings.KeyCheckPrefix() & paKey & ScanStrings.KeySeparator() & l_ExtensionSubKey
                    StatusLabel.Refresh()
                    EstimateIfCountinue(parent, paKey & ScanStrings.KeySeparator() & l_ExtensionSubKey)
                    FindAndEvaluate(parent, paKey & ScanStrings.KeySeparator() & l_ExtensionSubKey)
                Catch l_Cancel As StopException
                    Throw
                Catch l_Exception As Exception
                    MessageHelper.Log(l_Exception)
                End Try
            Next
            End Using
        Catch l_Cancel As StopException
            Throw
        Catch l_Exception As Exception
            MessageHelper.Log(l_Exception)
        End Try
    End Sub

    Protected Overrides Sub StartScan()
        Me.ScanKeys()
    End Sub

    ''' <summary>
    ''' Each hive is handled in its own Try, so a failure in the LocalMachine pass is logged and the
    ''' CurrentUser pass still runs. Subkeys are enumerated under KeyScanPath but addressed from the
    ''' hive root as KeyScanSubPath plus their name.
    ''' </summary>
    Public Sub ScanKeys()
        StatusLabel.Text = ScanStrings.KeyScanStarting()

        StatusLabel.Refresh()
        Me.CheckCancelled()
        ' Zkuseni local machine
        Try
            ' The flag starts True for each tree and is reset after every checked subkey, so one
            ' tree's result cannot leak into the next.
            Me.CommonExtensionMapping = True
            m_CurrentRegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ScanStrings.KeyScanPath())
            ' Projit vsechny vetve
            Dim l_FriendlyName As String
            For Each l_FriendlyName In m_CurrentRegistryKey.GetSubKeyNames()
                m_CurrentRegistrySubkey = l_FriendlyName
                StatusLabel.Text = ScanStrings.KeyScanPrefix() & m_CurrentRegistrySubkey
                StatusLabel.Refresh()
                Me.CheckCancelled()
                ' The name is lower-cased before comparing, so an excluded name matches regardless
                ' of case only if it is itself lower case.
                If m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName1() AndAlso m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName2() AndAlso m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName3() AndAlso m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName4() Then
                    EstimateIfCountinue(Microsoft.Win32.Registry.LocalMachine, ScanStrings.KeyScanSubPath() & m_CurrentRegistrySubkey)
                    FindAndEvaluate(Microsoft.Win32.Registry.LocalMachine, ScanStrings.KeyScanSubPath() & m_CurrentRegistrySubkey)

                    ' Take a tree whose child B holds one named value: B fails, the flag is False,
                    ' and nothing is reported. With no values anywhere in the tree, the top key is
                    ' reported once.
                    If CommonExtensionMapping Then ReportEntry(ScanStrings.LocalMachineName(), ScanStrings.KeyScanSubPath() & m_CurrentRegistrySubkey, ScanStrings.DefaultValueName(), ScanStrings.DefaultValueName(), ScanStrings.KeyScanInfo())

                    Me.CommonExtensionMapping = True
                End If
            Next
        Catch l_Cancel As StopException
            Throw
        Catch l_Exception As Exception
            MessageHelper.Log(l_Exception)
        Finally
            If Not (m_CurrentRegistryKey Is Nothing) Then m_CurrentRegistryKey.Close()
        End Try
        Try
            Me.CommonExtensionMapping = True
            m_CurrentRegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(ScanStrings.KeyScanPath())
            ' Projit vsechny vetve
            Dim l_FriendlyName As String
            For Each l_FriendlyName In m_CurrentRegistryKey.GetSubKeyNames()
                m_CurrentRegistrySubkey = l_FriendlyName
                StatusLabel.Text = ScanStrings.KeyScanPrefix() & m_CurrentRegistrySubkey
                StatusLabel.Refresh()
                Me.CheckCancelled()
                If m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName1() AndAlso m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName2() AndAlso m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName3() AndAlso m_CurrentRegistrySubkey.ToLower() <> ScanStrings.ExcludedKeyName4() Then
                    EstimateIfCountinue(Microsoft.Win32.Registry.CurrentUser, ScanStrings.KeyScanSubPath() & m_CurrentRegistrySubkey)
                    FindAndEvaluate(Microsoft.Win32.Registry.CurrentUser, ScanStrings.KeyScanSubPath() & m_CurrentRegistrySubkey)

                    If CommonExtensionMapping Then ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.KeyScanSubPath() & m_CurrentRegistrySubkey, ScanStrings.DefaultValueName(), ScanStrings.DefaultValueName(), ScanStrings.KeyScanInfo())

                    Me.CommonExtensionMapping = True
                End If
            Next
        Catch l_Cancel As StopException
            Throw
        Catch l_Exception As Exception
            MessageHelper.Log(l_Exception)
        Finally
            If Not (m_CurrentRegistryKey Is Nothing) Then m_CurrentRegistryKey.Close()
        End Try
    End Sub

#Region " Private Members "
    Private m_CurrentRegistryKey As Microsoft.Win32.RegistryKey
    Private m_CurrentRegistrySubkey As String

    Private CommonExtensionMapping As Boolean
#End Region
End Class

End Namespace
