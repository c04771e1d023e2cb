' Panel that lets the user pick disk zones and start or stop a run of the shared ScanEngine,
' showing its progress while it works. The constructor styles the controls, enables the engine and
' subscribes to its events, and the zone check boxes are built only once the window handle exists.
' The start link switches between RunScan and StopRun depending on the running flag. While
' running, a timer polls the engine for progress, and the engine's finished event restores the
' idle view.
Imports Configuration
Imports Contracts
Imports Core
Imports Entries
Imports HDDObserver.Implementation.DF
Imports Localization
Imports Panels
Imports Tracking

Namespace Presets
Partial Public Class ScanControl
    Inherits TweakPanel
    Implements IRunable

    ''' <summary>
    ''' Only polls for progress and elapsed time; the work itself is done by ScanEngine.
    ''' </summary>
    Private runTimer As Timer
    Private startTime As DateTime

    Private running As Boolean
#Region "Created controls"
    ''' <summary>
    ''' Parallel to zoneBoxes: box q stands for zones(q), and RunScan relies on both arrays sharing
    ''' indexes.
    ''' </summary>
    Private zones As ScanZone()
    Private zoneBoxes As Controls.ItemCheckBox()

#End Region


    Public Sub New()
        InitializeComponent()


        runTimer = New Timer
        ' A 50 ms interval gives about 20 label and progress refreshes per second.
        runTimer.Interval = 50
        AddHandler runTimer.Tick, AddressOf OnTimerTick
        pbZone.BackColor = Palette.ProgressBack
        pbTotal.BackColor = pbZone.BackColor
        chkDeepMode.BackColor = pbTotal.BackColor
        pbZone.ForeColor = Palette.ProgressFore
        pbTotal.ForeColor = pbZone.ForeColor
        chkDeepMode.ForeColor = pbTotal.ForeColor

        AddHandler Me.HandleCreated, AddressOf OnHandleCreated
        AddHandler Me.lnkStart.LinkClicked, AddressOf OnStartLinkClicked


        Me.lnkStart.LinkColor = Palette.LinkColor


        ' ScanEngine is a single shared instance, so this setup applies to every user of it.
        ScanEngine.GetInstance().SetEnabled(True)
        ScanEngine.GetInstance().SetPriority(2)

        Me.chkDeepMode.SetItem(New Forms.BooleanOption(Texts.DeepModeKey(), Texts.DeepModeName(), False))
        Dim tip = New ToolTip
        tip.SetToolTip(Me.chkDeepMode, Texts.DeepModeTip())
        ResetView()

        Subscribe()

        Me.SetDescription(Localizer.Translate(Texts.HelpKey()))


    End Sub
#Region "Timer event handler"
    Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)
        If running Then


            Dim minutes As Integer
            Dim seconds As Integer
            Dim secondsText As String

            Dim elapsed As TimeSpan
            elapsed = DateTime.Now - startTime
            minutes = elapsed.Minutes
            ' Seconds is already 0 to 59, so Mod 60 leaves it unchanged; Minutes is likewise only
            ' the minute part, so 1 h 2 min 5 s shows as 2 minutes.
            seconds = (DateTime.Now - startTime).Seconds Mod 60


            secondsText = Format(seconds, Texts.SecondsFormat())
            Me.lblTimer.Text = String.Format(Texts.ElapsedFormat(), minutes, secondsText)

            ' Progress is Nothing until the engine has reported something, and ticks skip the
            ' status update until then.
            If Not ScanEngine.GetInstance().GetProgress() Is Nothing Then
                ShowStatus(ScanEngine.GetInstance().GetProgress(), ScanEngine.GetInstance().GetLocation())
            End If


        End If
    End Sub
#End Region
    Private Sub RunScan()
        logView.BeginRun()

        Dim mode As ScanMode

        If (Me.chkDeepMode.Checked) Then
            mode = ScanMode.Deep
        Else
            mode = ScanMode.Normal
        End If

        Dim requests = New List(Of TaskRequest)
        Dim q As Integer = 0

        ' The boxes exist only after the handle has been created, so a run asked for earlier does
        ' nothing.
        If (zoneBoxes Is Nothing) Then
            Return
        End If


        While q < zoneBoxes.Length()

            If (Not zoneBoxes(q) Is Nothing AndAlso zoneBoxes(q).Checked AndAlso Not zones Is Nothing AndAlso Not zones(q) Is Nothing) Then
                ' The third argument is the zone's used share as a percentage, e.g. 30 used of 120
                ' total gives 25.
                requests.Add(New TaskRequest(zones(q).GetName(), mode, zones(q).GetUsed() / zones(q).GetTotal() * 100.0))
            End If

            q += 1
        End While

        ' With no zone checked, nothing is started and the view stays idle.
        If (requests.Count() > 0) Then
            Registry.SetValue(Texts.LastRunKey(), System.DateTime.Now.ToString)
            ScanLogger.Write(Texts.LastRunKey())
            startTime = DateTime.Now
            running = True
            lnkStart.Text = Texts.StopRunText()
            lnkStart.LinkColor = System.Drawing.Color.Red
            ScanEngine.GetInstance().Start(requests.ToArray())
            ' The timer starts only after the engine has been told to start, so the first tick
            ' already finds running set.
            runTimer.Start()
            zoneSlider.Enabled = False
            chkDeepMode.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Clears running at once so ticks stop updating, and leaves the link disabled until
    ''' OnScanFinished calls ResetView.
    ''' </summary>
    Private Sub StopRun()

        Me.lblLocation.Text = Texts.NoneText()
        lnkStart.Text = Texts.StoppingText()

        lnkStart.Enabled = False

        Me.lnkStart.LinkColor = Palette.LinkColor
        running = False
        ScanEngine.GetInstance().Stop(False)
    End Sub

#Region "Subscriptions to api events"

    Private Sub Subscribe()
        ScanEngine.GetInstance().AddProgressChanged(AddressOf OnFileChanged)
        ScanEngine.GetInstance().AddDriveStarted(AddressOf OnZoneStarted)
        ScanEngine.GetInstance().AddDriveFinished(AddressOf OnZoneFinished)
        ScanEngine.GetInstance().AddFinished(AddressOf OnScanFinished)
        ' Three handlers are attached to the drive-finished event, so each finished drive is
        ' timestamped and also logged.
        ScanEngine.GetInstance().AddDriveFinished(AddressOf OnDriveScanned)
        ScanEngine.GetInstance().AddDriveFinished(AddressOf OnLogEntry)

    End Sub
    Private Sub OnDriveScanned(ByVal sender As Object, ByVal e As ScanEventArgs)
        ' The key uses only the drive name's first character in upper case, e.g. "c:\" gives "C"
        ' between the prefix and the suffix, and the value is the current time.
        Registry.SetValue((Texts.DriveKeyPrefix() + e.Request.DriveName(0).ToString().ToUpper() + Texts.DriveKeySuffix()), Convert.ToString(DateTime.Now))
    End Sub
    Private Sub OnLogEntry(ByVal sender As Object, ByVal e As ScanEventArgs)
        logView.AddEntry(e)
    End Sub
    Private Sub OnScanFinished(ByVal sender As Object, ByVal e As EventArgs)


        running = False
        runTimer.Stop()
        ' The log run is ended before ResetView, which then clears the log view.
        logView.EndRun()
        Me.zoneSlider.Enabled = True
        Me.chkDeepMode.Enabled = True
        ResetView()


    End Sub
    Private Sub ResetView()
        Me.lnkStart.Text = Texts.StartRunText()
        Me.lnkStart.Enabled = True
        Me.lnkStart.LinkColor = Palette.LinkColor


        Me.pbZone.Value = 0
        Me.pbTotal.Value = 0

        Me.lblStage.Text = Texts.StageIdleText()
        Me.lblTimer.Text = Texts.TimerResetText()
        Me.lblElapsed.Text = Texts.ElapsedInitialText()
        Me.lblZoneProgress.Text = Texts.ZoneProgressResetText()
        Me.lblCurrentFile.Text = Texts.NoFileText()
        logView.Clear()

    End Sub
    Private Sub ShowStatus(ByVal status As ScanProgress, ByVal location As String)

        Dim zonePercent As Integer
        ' Adding 1 to the total avoids a division by zero; 50 checked of 99 gives 5000 \ 100 = 50.
        ' The result is then held to 0–99.
        zonePercent = CInt(status.GetCheckedCount() * 100UL \ (status.GetTotalCount() + 1UL))
        If (zonePercent >= 100) Then
            zonePercent = 99
        End If
        If (zonePercent < 0) Then
            zonePercent = 0
        End If
        pbZone.Value = zonePercent
        Dim totalPercent As Integer
        ' The six stages weigh equally; stage 3 at 50% gives 200 \ 6 + 50 \ 6 = 33 + 8 = 41. Stage
        ' 7 reaches 100 and is held at 99.
        totalPercent = (status.GetStage() - 1) * 100 \ 6 + zonePercent \ 6
        If (totalPercent < 0) Then
            totalPercent = 0
        End If
        If (totalPercent >= 100) Then
            totalPercent = 99
        End If
        pbTotal.Value = totalPercent
        Dim stageText As String


        ' Stage 7 lies past the six counted stages, so it shows the none text and no zone
        ' percentage.
        If (status.GetStage() <> 7) Then
            Dim stage = status.GetStage()
            stageText = stage.ToString()
        Else
            stageText = Texts.NoneText()
        End If

        Dim caption = stageText
        Me.lblStage.Text = String.Format(Texts.StageFormat(), caption, 6, GetStageName(status.GetStage()), If(status.GetStage() <> 7, (zonePercent & Texts.PercentSuffix()), Texts.Blank()))

        If (Not location Is Nothing) Then
            Me.lblLocation.Text = Texts.Blank() & location
        Else
            Me.lblLocation.Text = Texts.NoneText()
        End If


        Me.lblElapsed.Text = Texts.ElapsedPrefix() & status.GetDuration()
        ' Fix truncates, so position 3 of length 8 gives 37.5, shown as 37. A zone of length 0 shows 0.
        Dim zoneProgress As Integer = If(status.GetLength() = 0UL, 0, CInt(Fix(CSng(status.GetPosition()) / CSng(status.GetLength()) * 100.0F)))
        Me.lblZoneProgress.Text = String.Format(Texts.ZoneProgressFormat(), zoneProgress)
    End Sub

    Private Sub OnStateChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub OnFileChanged(ByVal sender As Object, ByVal e As ScanProgressEventArgs)
        ' The location comes from the engine, while the position comes from the event's own
        ' progress.
        Me.lblCurrentFile.Text = String.Format(Texts.FileFormat(), ScanEngine.GetInstance().GetLocation(), e.Progress.GetPosition())
    End Sub

    Private Sub OnZoneFinished(ByVal sender As Object, ByVal e As ScanEventArgs)

    End Sub

    Private Sub OnZoneStarted(ByVal sender As Object, ByVal e As ScanEventArgs)

    End Sub

    Private Sub OnScanStarted(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#End Region
#Region "Loading"
    Private Sub OnHandleCreated(ByVal sender As Object, ByVal e As EventArgs)
        ' Zones are loaded only once a handle exists, and CreateZoneBoxes needs them to be set.
        zones = EntryLoader.LoadZones()
        CreateZoneBoxes()
    End Sub
    Private Sub CreateZoneBoxes()
        ' An upper bound of Length - 1 gives one box per zone; with no zones the array is empty.
        zoneBoxes = New Controls.ItemCheckBox(zones.Length() - 1) {}
        Dim h As Integer = 0
        While h < zones.Length()
            zoneBoxes(h) = New Controls.ItemCheckBox()
            zoneBoxes(h).Text = String.Format(Texts.ZoneCaptionFormat(), zones(h).GetName(), zones(h).GetDescription(), zones(h).GetSize())
            ' Each box's option key is the prefix plus the zone's index, defaulting to checked, so
            ' the stored choice follows the zone's position in the list.
            zoneBoxes(h).SetItem(New Forms.BooleanOption(Texts.ZoneKeyPrefix() & h, True))
            h += 1
        End While


        zoneSlider.SetItems(zoneBoxes)


    End Sub
#End Region

    ''' <summary>
    ''' Stages 1 to 7 have their own names; any other value gets the unknown name.
    ''' </summary>
    Private Function GetStageName(ByVal stage As Integer) As String
        If (stage = 1) Then
            Return Texts.StageName1()
        ElseIf (stage = 2) Then
            Return Texts.StageName2()
        ElseIf (stage = 3) Then
            Return Texts.StageName3()
        ElseIf (stage = 4) Then
            Return Texts.StageName4()
        ElseIf (stage = 5) Then
            Return Texts.StageName5()
        ElseIf (stage = 6) Then
            Return Texts.StageName6()
        ElseIf (stage = 7) Then
            Return Texts.StageName7()
        Else
            Return Texts.StageNameUnknown()
        End If


    End Function

#Region "Begin run click"
    Private Sub OnStartLinkClicked(ByVal sender As Object, ByVal e As EventArgs)


        If (Not running) Then
            RunScan()
        Else
            StopRun()
        End If
    End Sub
#End Region

#Region "IScanView Members"

    ''' <summary>
    ''' Only starts a run; it does nothing while one is already running and never stops one.
    ''' </summary>
    Public Sub StartRun() Implements IRunable.StartRun
        If (Not running) Then
            RunScan()
        End If
    End Sub

#End Region
End Class
End Namespace
