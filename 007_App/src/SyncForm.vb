' Form that lets the user tick drives, runs scans of them through the shared ScanEngine instance,
' and shows elapsed time and progress while they run. The constructor subscribes to the engine's
' events, and the drive checkboxes are built only once the window handle exists, so a start
' request before then does nothing. ScanInProgress is shared state read by the timer tick, the
' start/stop link and the interface entry point. The timer polls the engine every 50 ms and
' redraws the progress controls, while the engine's finished event clears the flag and restores
' the idle UI.
Imports HDDObserver.Implementation.DF

Public Class SyncForm
    Implements IRunable

#Region " FIELDS "

    ''' <summary>
    ''' Drives
    ''' </summary>
    Private mDrives() As DriveEntry
    ''' <summary>
    ''' Drive checkboxes
    ''' </summary>
    Private mCheckboxes() As SettingCheckBox

#End Region

#Region " Scan progress fields "

    ''' <summary>
    ''' Indicates whether scan is in progress.
    ''' </summary>
    Private ScanInProgress As Boolean

    ''' <summary>
    ''' Holds the time when SCAN has started.
    ''' </summary>
    Private ScanStartDateTime As DateTime

    ''' <summary>
    ''' Used for updating the scan time
    ''' </summary>
    Private ReadOnly scanTimeUpdater As Timer

    ''' <summary>
    ''' Holds the same ScanEngine instance that the other members reach through GetInstance, and is
    ''' used for polling progress and location.
    ''' </summary>
    Private _currentStat As ScanEngine

#End Region

#Region " CONSTRUCTOR "

    ''' <summary>
    ''' Setup the session and then the handlers of the session.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        scanTimeUpdater = New Timer()
        ' The timer ticks every 50 ms, but ticks do nothing unless a scan is running.
        scanTimeUpdater.Interval = 50
        AddHandler scanTimeUpdater.Tick, AddressOf ScanTimeUpdater_Tick
        ScanProgress.BackColor = Theme.ad
        FolderProgress.BackColor = Theme.ad
        ExportToCsvButton.BackColor = Theme.ad
        ScanProgress.ForeColor = Theme.y
        FolderProgress.ForeColor = Theme.y
        ExportToCsvButton.ForeColor = Theme.y
        AddHandler Me.HandleCreated, AddressOf SyncForm_HandleCreated
        AddHandler TotalProgressLabel.LinkClicked, AddressOf TotalProgressLabel_LinkClicked
        TotalProgressLabel.LinkColor = Theme.t
        ' The engine is enabled and configured before its instance is cached and before the
        ' handlers are attached.
        ScanEngine.GetInstance().SetEnabled(True)
        ScanEngine.GetInstance().SetPriority(2)
        ' ... initialize
        _currentStat = ScanEngine.GetInstance()
        ' ... setup checkbox
        ExportToCsvButton.Setting = New StoredFlag("", "", False)
        ' ... setup tooltip
        Dim ToolTipControl As New ToolTip()
        ToolTipControl.SetToolTip(ExportToCsvButton, "If checked the debug scan will scan for debugging related issues.")
        ' ... init
        ResetScanUI()
        ' ... register handlers
        RegisterScanHandlers()
        Me.SetIcon(ResourceLoader.b(""))
    End Sub

#End Region

#Region " IStartable implementation "

    Public Sub StartIfIdle()
        ' Starts only when no scan is running, so a repeated request cannot start a second scan.
        If Not ScanInProgress Then
            StartScan()
        End If
    End Sub

    ''' <summary>
    ''' The IRunable entry point forwards to StartIfIdle, so it gets the same guard.
    ''' </summary>
    Private Sub IStartable_a() Implements IRunable.StartRun
        Me.StartIfIdle()
    End Sub

#End Region

#Region " Local Event Handlers "

    Private Sub ScanTimeUpdater_Tick(ByVal sender As Object, ByVal e As EventArgs)
        If (Not ScanInProgress) Then
            Return
        End If
        ' ts.Minutes is only the minutes component, so hours are dropped: an elapsed 1:05:07
        ' displays as "5:07". Format with "00" pads the seconds, so 7 becomes "07".
        Dim ts As TimeSpan = DateTime.Now - ScanStartDateTime
        Dim minutes As Integer = ts.Minutes
        ts = DateTime.Now - ScanStartDateTime
        Dim seconds As Integer = (ts.Seconds Mod 60)
        Dim strSecons As String = Format(seconds, "00")
        ScanDateLabel.Text = String.Format("Scan Time: {0}:{1}", minutes, strSecons)

        ' ... display progress, once the engine reports one
        If _currentStat.GetProgress() IsNot Nothing Then RefreshDisplay()
    End Sub

    ''' <summary>
    ''' Register the handlers of the session.
    ''' </summary>
    Private Sub RegisterScanHandlers()
        ' DriveFinished gets three subscribers, attached in this order: ScanCompleteHandler,
        ' FileStoredHandler, ScanProgressHandler. This runs once from the constructor, and a
        ' second call would add each handler again.
        ScanEngine.GetInstance().AddDriveFinished(AddressOf ScanCompleteHandler)
        ScanEngine.GetInstance().AddDriveStarted(AddressOf ScanStartedHandler)
        ScanEngine.GetInstance().AddProgressChanged(AddressOf CurrentlyScanningHandler)
        ScanEngine.GetInstance().AddFinished(AddressOf ScanFinishedHandler)
        ScanEngine.GetInstance().AddDriveFinished(AddressOf FileStoredHandler)
        ScanEngine.GetInstance().AddDriveFinished(AddressOf ScanProgressHandler)
    End Sub

    ''' <summary>
    ''' Store the time at which the drive of the file was handled.
    ''' </summary>
    Private Shared Sub FileStoredHandler(ByVal sender As Object, ByVal e As ScanEventArgs)
        Dim key As String = ""
        ' Takes the first character of the drive name, so DriveName must not be empty. "c:\"
        ' becomes "C" after ToUpper.
        Dim driveLetter As Char = e.Request.DriveName(0)
        SettingsStore.c(key & driveLetter.ToString().ToUpper() & "", Convert.ToString(DateTime.Now))
    End Sub

    Private Sub ScanProgressHandler(ByVal sender As Object, ByVal e As ScanEventArgs)
        ' Each finished drive adds one entry to the log run opened by StartScan.
        CurrentLog.AddEntry(e)
    End Sub

    ''' <summary>
    ''' Handle the event triggered when the scan has finished. Make sure that scan UI element show
    ''' signs of completion.
    ''' </summary>
    Private Sub ScanFinishedHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Clears the flag first, so any timer tick already queued returns early. Then it closes
        ' the log run and re-enables the controls that StartScan disabled.
        ScanInProgress = False
        scanTimeUpdater.Stop()
        CurrentLog.EndRun()
        logView1.Enabled = True
        ExportToCsvButton.Enabled = True
        ResetScanUI()
    End Sub

    Private Sub CurrentlyScanningHandler(ByVal sender As Object, ByVal e As ScanProgressEventArgs)
        ScanStatus.Text = String.Format("", _currentStat.GetLocation(), e.Progress.GetPosition())
    End Sub

    Private Shared Sub ScanStartedHandler(ByVal sender As Object, ByVal e As ScanEventArgs)
    End Sub

    Private Shared Sub ScanCompleteHandler(ByVal sender As Object, ByVal e As ScanEventArgs)
    End Sub

    ''' <summary>
    ''' The drive list is read and the checkboxes are built here instead of in the constructor, so
    ''' both arrays stay Nothing until the handle exists.
    ''' </summary>
    Private Sub SyncForm_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
        mDrives = DriveEntry.GetDrives()
        InitDriveCheckboxes()
    End Sub

    Private Sub TotalProgressLabel_LinkClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' The same link both starts and stops, depending on the shared flag.
        If ScanInProgress Then
            StopScan()
        Else
            StartScan()
        End If
    End Sub

#End Region

#Region " Start and Stop "

    ''' <summary>
    ''' Start the session for all the checked drives.
    ''' </summary>
    Private Sub StartScan()
        ' The log run opens before the checks below, so an early return leaves it opened without
        ' the rest of the start sequence.
        CurrentLog.BeginRun()

        Dim kind As ScanMode
        ' The checked state of this control picks the scan mode for every requested drive.
        If ExportToCsvButton.Checked Then
            kind = ScanMode.Deep
        Else
            kind = ScanMode.Normal
        End If

        Dim ts As New List(Of TaskRequest)()
        ' Nothing is started before HandleCreated has built the checkboxes.
        If mCheckboxes Is Nothing Then
            Return
        End If
        For i As Integer = 0 To mCheckboxes.Length - 1
            If (Not mCheckboxes(i) Is Nothing) AndAlso mCheckboxes(i).Checked AndAlso (Not mDrives Is Nothing) AndAlso (Not mDrives(i) Is Nothing) Then
                ' The third argument is the free-space percentage. For example, 50 GB free of 200
                ' GB gives 25.0.
                ts.Add(New TaskRequest(mDrives(i).Name, kind, mDrives(i).FreeSpace / mDrives(i).TotalSize * 100.0))
            End If
        Next
        ' If no drive is ticked, the scan does not start and the UI keeps its idle state.
        If ts.Count <= 0 Then
            Return
        End If

        SettingsStore.c("", DateTime.Now.ToString())
        MessageBus.PublishText("")
        ScanStartDateTime = DateTime.Now
        ' The flag is set before the engine starts, so the link and StartIfIdle already treat the
        ' scan as running.
        ScanInProgress = True
        TotalProgressLabel.Text = "Stop Scan"
        TotalProgressLabel.LinkColor = Color.Red
        ScanEngine.GetInstance().Start(ts.ToArray())
        scanTimeUpdater.Start()
        ' The drive list and mode control stay locked until ScanFinishedHandler unlocks them.
        logView1.Enabled = False
        ExportToCsvButton.Enabled = False
    End Sub

    Private Sub StopScan()
        ScanPathLabel.Text = ""
        TotalProgressLabel.Text = "Start Scan"
        ' The link stays disabled until ResetScanUI runs from ScanFinishedHandler, so a new scan
        ' cannot start before the engine reports it has finished. The timer keeps running, but
        ' each tick returns early because the flag is already false.
        TotalProgressLabel.Enabled = False
        TotalProgressLabel.LinkColor = Theme.t
        ScanInProgress = False
        ScanEngine.GetInstance().Stop(False)
    End Sub

#End Region

#Region " Local routines "

    ''' <summary>
    ''' Runs from the constructor and after every finished scan to restore the idle texts, link
    ''' state and zeroed bars.
    ''' </summary>
    Private Sub ResetScanUI()
        ' ... change text
        TotalProgressLabel.Text = "Start Scan"
        TotalProgressLabel.Enabled = True
        TotalProgressLabel.LinkColor = Theme.t

        ScanProgress.Value = 0
        FolderProgress.Value = 0

        ' ... modify ui elements at scancomplete
        CurrentFileLabel.Text = String.Format("", 4)
        VirusScanPercent.Text = ""
        MinutesLabel.Text = "Scan Time: __:__"
        ScanStatus.Text = "Scan Status: Stopped"
    End Sub

    ''' <summary>
    ''' Create a checkbox for each drive and show them in the paging control.
    ''' </summary>
    Private Sub InitDriveCheckboxes()
        ' The upper bound is Length - 1, which gives one slot per drive. With zero drives the
        ' array is empty.
        mCheckboxes = New SettingCheckBox(mDrives.Length - 1) {}
        For i As Integer = 0 To mDrives.Length - 1
            mCheckboxes(i) = New SettingCheckBox()
            mCheckboxes(i).Text = String.Format("", mDrives(i).Name, mDrives(i).DriveFormat, mDrives(i).SizeText)
            ' The stored setting is keyed by the drive's position in the list, not by its name.
            mCheckboxes(i).Setting = New StoredFlag(String.Concat("", i), True)
        Next
        logView1.SetItems(mCheckboxes)
    End Sub

    Private Shared Function GetStepName(ByVal stepNumber As Integer) As String
        Dim name As String = Nothing
        ' Any stage outside 1 to 8 returns Nothing.
        Select Case stepNumber
            Case 1
                name = ""
            Case 2
                name = ""
            Case 3
                name = ""
            Case 4
                name = ""
            Case 5
                name = ""
            Case 6
                name = ""
            Case 7
                name = ""
            Case 8
                name = ""
        End Select
        Return name
    End Function

    Private Shared Function GetStepIndex(ByVal stepNumber As Integer) As Integer
        Dim index As Integer
        ' Maps stage 1 to 1, 2 to 2 and 8 to 3. Every other stage, for example 5, maps to 4.
        If stepNumber = 1 Then
            index = 1
        ElseIf stepNumber = 2 Then
            index = 2
        ElseIf stepNumber = 8 Then
            index = 3
        Else
            index = 4
        End If
        Return index
    End Function

#End Region

#Region "Preparing Controls to show the scan results"

    Private Sub RefreshDisplay()
        Dim state As ScanProgress = _currentStat.GetProgress()
        ' Integer division by total + 1 avoids dividing by zero and keeps the result under 100.
        ' For example, 50 of 50 gives 5000 \ 51 = 98.
        Dim totalPercent As Integer = state.GetCheckedCount() * 100 \ (state.GetTotalCount() + 1)
        If totalPercent >= 100 Then
            totalPercent = 99
        End If
        If totalPercent < 0 Then
            totalPercent = 0
        End If
        ScanProgress.Value = totalPercent

        ' Each stage fills a quarter of the bar. For example, stage 2 at 60% gives 100 \ 4 + 60 \
        ' 4 = 25 + 15 = 40. Stages above 4 clamp to 99.
        Dim percentstep100 As Integer = (state.GetStage() - 1) * 100 \ 4 + totalPercent \ 4
        If percentstep100 < 0 Then
            percentstep100 = 0
        End If
        If percentstep100 >= 100 Then
            percentstep100 = 99
        End If
        ' This bar only moves forward, so a lower reading never pulls it back.
        If percentstep100 > FolderProgress.Value Then
            FolderProgress.Value = percentstep100
        End If

        Dim stepText As String
        ' Stage 7 gets its own step text and no percentage appended.
        If state.GetStage() = 7 Then
            stepText = ""
        Else
            Dim stepIndex As Integer = GetStepIndex(state.GetStage())
            stepText = stepIndex.ToString()
        End If
        CurrentFileLabel.Text = String.Format("", stepText, 4, GetStepName(state.GetStage()), If(state.GetStage() <> 7, String.Concat(totalPercent, ""), ""))

        Dim itemDescription As String

        If (_currentStat.GetLocation() Is Nothing) Then
            itemDescription = ""
        Else
            itemDescription = If(_currentStat.GetLocation(), "")

        End If
        ScanPathLabel.Text = itemDescription
        Console.WriteLine("Scandescr: " & itemDescription)

        VirusScanPercent.Text = "" & state.GetDuration()

        ' A zero length shows 0% instead of dividing by zero. For example, 1500 of 4000 truncates
        ' to 37. The result is clamped to 0–99 below.
        Dim percentstep100tot As Integer = If(state.GetLength() = 0UL, 0, CInt(Math.Truncate(CSng(state.GetPosition()) / CSng(state.GetLength()) * 100.0F)))
        If percentstep100tot >= 100 Then
            percentstep100tot = 99
        End If
        If percentstep100tot < 0 Then
            percentstep100tot = 0
        End If

        MinutesLabel.Text = String.Format("Done {0}%", percentstep100tot)
    End Sub

#End Region

End Class
