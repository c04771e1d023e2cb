' Shows one list row per loaded scan zone, lets the user tick zones and runs a Deep or Quick scan
' on them through the shared ScanEngine. Rows are built once the window handle exists. The start
' routine turns the ticked rows into scan requests and starts the engine and a duration timer. The
' engine's events then select the current row and update its progress bar, status label and the
' bar graph. The Completed event returns the form to its idle state, and _isRunning is the flag
' that all of these parts check.
Namespace App.Benchmark

   Public Class BenchmarkForm
      Implements __n7902699be42c8a8e46fbbb45.ICheckItemSource

      ''' <summary>
      ''' One check box per entry of defrags, at the same index, since startDefrag pairs tasks(i)
      ''' with defrags(i). It is an empty array rather than Nothing, so loops over it run zero times
      ''' before initListView.
      ''' </summary>
      Private tasks As Global.Controls.ItemCheckBox() = {}
      Private _isRunning As Boolean
      Private _timer As System.Windows.Forms.Timer
      Private _startTime As DateTime
      Private _defrag As HDDObserver.Implementation.DF.ScanEngine
      ''' <summary>
      ''' Row index in listView of the drive being scanned, set by _defrag_TaskStarted. IndexOfKey
      ''' returns -1 for an unknown name, and the three Current* setters then do nothing.
      ''' </summary>
      Private currentDiskIndex As Integer

      Public Sub New()
         InitializeComponent()

         Me._timer = New System.Windows.Forms.Timer
         ' 50 ms, so the duration label is redrawn and the page repainted about twenty times a
         ' second while a run is active.
         Me._timer.Interval = 50
         AddHandler Me._timer.Tick, AddressOf Me._timer_Tick

         Me.listView.BackColor = __n6b86b273ff34fce19d6b804e.AppColors.__nccdb886c4ff552af66612576
         Me.listView.ForeColor = __n6b86b273ff34fce19d6b804e.AppColors.__na4446c07acf5fb4ac87b7d17
         '=== handlers ===
         AddHandler Me.HandleCreated, AddressOf Me.BenchmarkForm_HandleCreated

         AddHandler Me.btnStart.Click, AddressOf Me.btnStart_Click

         ' The engine comes from GetInstance, and its handlers are bound here, once, in the
         ' constructor.
         Me._defrag = HDDObserver.Implementation.DF.ScanEngine.GetInstance()
         Me._defrag.SetEnabled(True)
         Me._defrag.SetPriority(2)
         Me.bindDefragEvents()

         Me.initForStart()

         Me.h(Global.N.IconSource.sX(Global.Z.ResourceText.bs()))
         Me.myProperties.SetKeyPrefix(Global.Z.ResourceText.bt())
         Me.myProperties.AssignItem(Me)
      End Sub

#Region " --- Properties ---"
      ''' <summary>
      ''' The drive rows' boxes; none until initListView builds them (a scan of another page can end first).
      ''' </summary>
      Private WriteOnly Property TasksEnabled() As Boolean
         Set(ByVal Value As Boolean)
            For Each b As Global.Controls.ItemCheckBox In Me.tasks
               b.Enabled = Value
            Next
         End Set
      End Property

      ''' <summary>
      ''' Writes the progress bar in column 7 of the current row. Values outside 0 to 100 are
      ''' ignored, and 0 also clears the bar's text, so the reset in _defrag_Finished leaves the bar
      ''' empty.
      ''' </summary>
      Private WriteOnly Property CurrentProgress() As Integer
         Set(ByVal Value As Integer)
            If Me.currentDiskIndex >= 0 Then
               Dim bar As ProgressCell = CType(Me.listView.GetCell(7, Me.currentDiskIndex), ProgressCell)
               If Not bar Is Nothing Then
                  If Value <= 100 AndAlso Value >= 0 Then
                     bar.SetPercent(Value)
                     If Value = 0 Then bar.Text = String.Empty
                  End If
               End If
            End If
         End Set
      End Property

      ''' <summary>
      ''' Same pattern as CurrentProgress, but for the smooth bar in column 5.
      ''' </summary>
      Private WriteOnly Property CurrentFragmentation() As Integer
         Set(ByVal Value As Integer)
            If Me.currentDiskIndex >= 0 Then
               Dim bar As ProgressCell = CType(Me.listView.GetCell(5, Me.currentDiskIndex), ProgressCell)
               If Not bar Is Nothing Then
                  If Value <= 100 AndAlso Value >= 0 Then
                     bar.SetPercent(Value)
                  End If
               End If
            End If
         End Set
      End Property

      ''' <summary>
      ''' Sets the status label in column 6 of the current row.
      ''' </summary>
      Private WriteOnly Property CurrentStatus() As String
         Set(ByVal Value As String)
            If Me.currentDiskIndex >= 0 Then
               Dim lbl As Label = CType(Me.listView.GetCell(6, Me.currentDiskIndex), Label)
               If Not lbl Is Nothing Then
                  lbl.Text = Value
               End If
            End If
         End Set
      End Property
#End Region

      ''' <summary>
      ''' finish is not read. The run is always Deep and, unlike btnStart_Click, nothing is reported
      ''' when no row is ticked.
      ''' </summary>
      Public Sub StartRun(ByVal finish As Boolean) Implements __n7902699be42c8a8e46fbbb45.ICheckItemSource.StartRun
         If Not Me._isRunning Then
            Me.startDefrag(HDDObserver.Implementation.DF.ScanMode.Deep)
         End If
      End Sub

#Region " --- Handlers ---"
      ''' <summary>
      ''' Toggles: when idle it starts a Deep run, and while running it stops the current run.
      ''' </summary>
      Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs)
         If Not Me._isRunning Then
            Me.checkAnyTaskChecked()
            Me.startDefrag(HDDObserver.Implementation.DF.ScanMode.Deep)
         Else
            Me.stopDefrag()
         End If
      End Sub

      ''' <summary>
      ''' Same toggle as btnStart_Click, but it starts a Quick run.
      ''' </summary>
      Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
         If Not Me._isRunning Then
            Me.checkAnyTaskChecked()
            Me.startDefrag(HDDObserver.Implementation.DF.ScanMode.Quick)
         Else
            Me.stopDefrag()
         End If
      End Sub

      ' If no checked task - no run
      Private Sub checkAnyTaskChecked()
         ' Returns at the first ticked box. Otherwise it only reports; startDefrag then builds no
         ' request and the form stays idle.
         For Each ct As Global.Controls.ItemCheckBox In Me.tasks
            If ct.Checked Then Exit Sub
         Next
         __n6b86b273ff34fce19d6b804e.ErrorReporter.WA(Global.Z.ResourceText.ash(), Global.Z.ResourceText.aer())
      End Sub

      ''' <summary>
      ''' Drive rows are built here, not in the constructor, so tasks stays empty until the handle
      ''' exists. They are built once: the handle can be created again (Mono does so as the page is shown).
      ''' </summary>
      Private Sub BenchmarkForm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)
         RemoveHandler Me.HandleCreated, AddressOf Me.BenchmarkForm_HandleCreated
         ' Zones are loaded first because initListView sizes tasks from defrags.Length.
         Me.defrags = Entries.EntryLoader.LoadZones()
         Me.initListView()
      End Sub

#End Region

      Private Sub initListView()
         ' A VB array bound is the upper index, so Length - 1 gives exactly one box per zone. If
         ' there are zero zones, the bound is -1 and the array is empty.
         Me.tasks = New Global.Controls.ItemCheckBox(Me.defrags.Length - 1) {}

         For i As Integer = 0 To Me.defrags.Length - 1
            Me.tasks(i) = New Global.Controls.ItemCheckBox
            ' The option key is suffixed with the row index, so each row has its own key.
            Me.tasks(i).SetItem(New Global.Forms.BooleanOption(Global.Z.ResourceText.asg() & i, True))
            Me.tasks(i).Text = Global.Z.ResourceText.cm()

            ' Column 4 is used/total as a percentage with two decimals: 30 of 120 gives 25.00
            ' followed by the suffix text. Columns 0, 5, 6 and 7 get placeholder text and are
            ' covered by the controls placed below.
            Dim lvi As New ListViewItem(New String() {Global.Z.ResourceText.co(), defrags(i).GetName(), defrags(i).GetSize(), defrags(i).GetDescription(), FormatNumber(defrags(i).GetUsed() / defrags(i).GetTotal() * 100, 2) & Global.Z.ResourceText.tl(), Global.Z.ResourceText.ik(), Global.Z.ResourceText.co(), Global.Z.ResourceText.co()})
            ' The row name is the drive name, which _defrag_TaskStarted looks up with IndexOfKey.
            lvi.Name = defrags(i).GetName()
            Me.listView.Items.Add(lvi)

            ' Column layout: 0 is the check box, 5 the smooth bar, 6 the status label and 7 the
            ' progress bar. The Current* setters rely on these positions.
            Me.listView.SetCell(Me.tasks(i), 0, i)
            Dim bar As New ProgressCell
            bar.SetSmooth(True)
            Me.listView.SetCell(bar, 5, i)
            Dim lbl As New Label
            lbl.ForeColor = __n6b86b273ff34fce19d6b804e.AppColors.__na4446c07acf5fb4ac87b7d17
            lbl.BackColor = __n6b86b273ff34fce19d6b804e.AppColors.__nccdb886c4ff552af66612576
            lbl.TextAlign = ContentAlignment.MiddleCenter
            ' Stage 7 is the text that _defrag_Finished writes back when a drive ends.
            lbl.Text = getStageText(7)
            Me.listView.SetCell(lbl, 6, i)
            bar = New ProgressCell
            Me.listView.SetCell(bar, 7, i)
         Next
      End Sub

#Region " --- Timer ---"

      Private Sub _timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
         ' Ticks that arrive after stopDefrag or Completed clear _isRunning are ignored.
         If Not Me._isRunning Then Exit Sub
         Dim ts As TimeSpan = (DateTime.Now - Me._startTime)
         ' Minutes are a total and Seconds a component. At 1:05:30 the label shows 65 and 30.
         Dim min As Integer = CInt(Math.Floor(ts.TotalMinutes))
         ' Seconds is already 0 to 59, so Mod 60 leaves it unchanged.
         Dim sec As Integer = ((DateTime.Now - Me._startTime).Seconds Mod 60)
         Me.lblDuration.Text = String.Format(Global.Z.ResourceText.asf(), min, sec)
         Me.RepaintPage()
      End Sub

#End Region

#Region " --- Deframgentation ---"

      ''' <summary>
      ''' Zones in row order, parallel to tasks.
      ''' </summary>
      Private defrags() As Entries.ScanZone
      Private Sub startDefrag(ByVal action As HDDObserver.Implementation.DF.ScanMode)
         Me.myBargraph.BeginRun()
         ' Get selected tasks
         Dim selectedTasks As New List(Of HDDObserver.Implementation.DF.TaskRequest)
         If Me.tasks Is Nothing Then Exit Sub
         For i As Integer = 0 To Me.tasks.Length - 1
            If Not Me.tasks(i) Is Nothing AndAlso Me.tasks(i).Checked Then
               If Not Me.defrags Is Nothing AndAlso Not Me.defrags(i) Is Nothing Then
                  ' The third argument is the same used percentage shown in column 4. For a Deep
                  ' run each ticked drive gets a Deep request followed by a Quick one, so drives C
                  ' and D give C Deep, C Quick, D Deep, D Quick. A Quick run adds one request per
                  ' drive.
                  selectedTasks.Add(New HDDObserver.Implementation.DF.TaskRequest(Me.defrags(i).GetName(), action, Me.defrags(i).GetUsed() / Me.defrags(i).GetTotal() * 100))
                  ' adding default action
                  If action <> HDDObserver.Implementation.DF.ScanMode.Quick Then selectedTasks.Add(New HDDObserver.Implementation.DF.TaskRequest(Me.defrags(i).GetName(), HDDObserver.Implementation.DF.ScanMode.Quick, Me.defrags(i).GetUsed() / Me.defrags(i).GetTotal() * 100))
               End If
            End If
         Next
         ' If nothing is ticked, no state changes and the buttons keep their idle texts.
         If selectedTasks.Count > 0 Then
            __n6b86b273ff34fce19d6b804e.Messages.WO(Global.Z.ResourceText.aih(), DateTime.Now.ToString)
            Global.T.JobQueue.Begin(Global.Z.ResourceText.aih())

            ' _startTime is read by _timer_Tick, so it is set before the timer starts.
            Me._startTime = DateTime.Now
            Me._isRunning = True
            Me.btnStart.Text = Global.Z.ResourceText.asd()
            Me.btnStop.Text = Global.Z.ResourceText.ase()

            Me._defrag.Start(selectedTasks.ToArray())
            Me._timer.Start()
            Me.TasksEnabled = False
            ' Disables the button of the other mode. The remaining button stops the run, because
            ' both click handlers call stopDefrag while _isRunning is true.
            If action = HDDObserver.Implementation.DF.ScanMode.Quick Then Me.btnStart.Enabled = False Else Me.btnStop.Enabled = False
         End If
      End Sub

      ''' <summary>
      ''' Disables both buttons and clears _isRunning, which halts the timer's updates. The buttons
      ''' are enabled again only by _defrag_Completed.
      ''' </summary>
      Private Sub stopDefrag()
         Me.label5.Text = Global.Z.ResourceText.ik()
         Me.btnStart.Text = Global.Z.ResourceText.asc()
         Me.btnStop.Text = Me.btnStart.Text
         Me.btnStop.Enabled = False
         Me.btnStart.Enabled = False
         Me._isRunning = False
         Me._defrag.Stop(False)
      End Sub

      ''' <summary>
      ''' Registration order is also the order in which the engine's list holds them: four handlers
      ''' for ProgressChanged, two for DriveStarted, and one each for Finished and DriveFinished.
      ''' </summary>
      Private Sub bindDefragEvents()
         ' The front end has no message event: _defrag_NewMessage stays unbound.
         Me._defrag.AddProgressChanged(AddressOf _defrag_DetailReceived)
         Me._defrag.AddProgressChanged(AddressOf _defrag_StepChanged)
         Me._defrag.AddProgressChanged(AddressOf Me._defrag_FileProcessing)
         Me._defrag.AddDriveStarted(AddressOf _defrag_DiskStarting)
         Me._defrag.AddFinished(AddressOf Me._defrag_Completed)
         Me._defrag.AddProgressChanged(AddressOf Me._defrag_ClusterMapChanged)
         Me._defrag.AddDriveStarted(AddressOf Me._defrag_TaskStarted)
         Me._defrag.AddDriveFinished(AddressOf Me._defrag_Finished)
      End Sub

      ''' <summary>
      ''' Clears the finished drive's bar and status, while currentDiskIndex still points at its
      ''' row.
      ''' </summary>
      Private Sub _defrag_Finished(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanEventArgs)
         Me.CurrentProgress = 0
         Me.CurrentStatus = getStageText(7)
      End Sub

      Private Sub _defrag_TaskStarted(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanEventArgs)
         ' With Deep, each drive is started twice, Deep then Quick, and both times it resolves to
         ' the same row.
         Me.currentDiskIndex = Me.listView.Items.IndexOfKey(e.Request.DriveName)
         Me.myBargraph.BeginDrive()
      End Sub

      Private Sub _defrag_ClusterMapChanged(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanProgressEventArgs)
         Me.myBargraph.ShowProgress(e, Me._defrag.GetProgress())
      End Sub

      ''' <summary>
      ''' The single end-of-run reset: the timer stops, the boxes and both buttons come back, and
      ''' initForStart restores the idle texts.
      ''' </summary>
      Private Sub _defrag_Completed(ByVal sender As Object, ByVal e As System.EventArgs)
         Me._isRunning = False
         Me._timer.Stop()
         Me.myBargraph.EndRun()
         Me.TasksEnabled = True
         Me.btnStart.Enabled = True
         Me.btnStop.Enabled = True
         Me.initForStart()
      End Sub

      Private Sub initForStart()
         Me.btnStart.Text = Global.Z.ResourceText.im()
         Me.btnStop.Text = Global.Z.ResourceText.aex()
         Me.btnStart.Enabled = True
         Me.btnStop.Enabled = True
         Me.CurrentProgress = 0
         ' Takes no arguments, so the text is returned as it is.
         Me.lblDuration.Text = String.Format(Global.Z.ResourceText.asb())
         Me.lblStatus.Text = Global.Z.ResourceText.are()
         Me.lblDescription.Text = Global.Z.ResourceText.arb()
      End Sub

      ''' <summary>
      ''' Bound in bindDefragEvents but empty, as are _defrag_StepChanged and
      ''' _defrag_DetailReceived.
      ''' </summary>
      Private Shared Sub _defrag_DiskStarting(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanEventArgs)
      End Sub

      Private Sub _defrag_FileProcessing(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanProgressEventArgs)
         Me.lblDescription.Text = String.Format(Global.Z.ResourceText.arz(), Me._defrag.GetLocation(), e.Progress.GetPosition())
      End Sub

      Private Shared Sub _defrag_StepChanged(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanProgressEventArgs)
      End Sub

      Private Shared Sub _defrag_DetailReceived(ByVal sender As Object, ByVal e As HDDObserver.Implementation.DF.ScanProgressEventArgs)
      End Sub

      Private Shared Sub _defrag_NewMessage(ByVal sender As Object, ByVal e As System.EventArgs)
      End Sub

      ''' <summary>
      ''' Maps stage numbers 1 to 8 to texts, and any other number gets a fallback text. Stages 2
      ''' and 8 share one text, and only stage 7 is used in this class.
      ''' </summary>
      Private Shared Function getStageText(ByVal lvw As Integer) As String
         Select Case lvw
            Case 1
               Return Global.Z.ResourceText.arr()
            Case 2
               Return Global.Z.ResourceText.ars()
            Case 3
               Return Global.Z.ResourceText.art()
            Case 4
               Return Global.Z.ResourceText.aru()
            Case 5
               Return Global.Z.ResourceText.arv()
            Case 6
               Return Global.Z.ResourceText.arw()
            Case 7
               Return Global.Z.ResourceText.arx()
            Case 8
               Return Global.Z.ResourceText.ars()
         End Select
         Return Global.Z.ResourceText.ary()
      End Function
#End Region

#Region " --- Daily options ---"

      ''' <summary>
      ''' ShowDialog is modal, so this handler returns only after the dialog closes.
      ''' </summary>
      Private Sub btnOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)
         Dim f As New NoticeForm()
         f.ShowDialog()
      End Sub

#End Region

   End Class

End Namespace
