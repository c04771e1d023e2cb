' Runs a scan from a form. When the handle is created, it builds one e for each entry returned by
' [Of].ra. A click on actionLink either shows Oa, starts a scan over the checked entries, or calls
' km while a scan is running. scanEngine does the scanning and its events fill resultView and the
' status text, while a 50 ms timer polls the engine for progress and elapsed time. BeginScan, the
' timer and OnScanFinished all share isScanning and scanStartTime, and OnScanFinished re-enables
' the controls that BeginScan disabled.
Namespace Scanner
    ''' <summary>
    ''' Zobrazuje priebeh prehladavania registrov
    ''' </summary>
    Public Class ScanForm
        Implements __n5feceb66ffc86f38d952786c.__n6065aa3f41f406037b6a931b

        ''' <summary>
        ''' Runs parallel to driveInfos, so index i in both arrays refers to the same entry, and
        ''' BeginScan relies on that.
        ''' </summary>
        Private driveChecks() As e
        Private scanEngine As __n5feceb66ffc86f38d952786c.__n9c954cd515d166bbc7f803bc
        Private elapsedTimer As Timer
        ''' <summary>
        ''' Filled from [Of].ra when the handle is created. Because its elements are typed Object,
        ''' members such as rc, rs and rt are accessed late-bound.
        ''' </summary>
        Private driveInfos() As Object
        Private isScanning As Boolean
        Private scanStartTime As DateTime

        ''' <summary>
        ''' Vytvara novu instanciu ovladu
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            elapsedTimer = New Timer
            ' The timer only updates the elapsed-time and progress display, and each tick does
            ' nothing while isScanning is False.
            elapsedTimer.Interval = 50
            AddHandler elapsedTimer.Tick, AddressOf ElapsedTimer_Tick

            itemProgressBar.BackColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__ne7f6c011776e8db7cd330b54
            totalProgressBar.BackColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__ne7f6c011776e8db7cd330b54
            enabledCheck.BackColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__ne7f6c011776e8db7cd330b54
            itemProgressBar.ForeColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__n7902699be42c8a8e46fbbb45
            totalProgressBar.ForeColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__n7902699be42c8a8e46fbbb45
            enabledCheck.ForeColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__n7902699be42c8a8e46fbbb45
            AddHandler Me.HandleCreated, AddressOf ScanForm_HandleCreated
            AddHandler actionLink.LinkClicked, AddressOf ActionLink_LinkClicked

            'nastavenie prehliadaca
            scanEngine = New __n5feceb66ffc86f38d952786c.__n9c954cd515d166bbc7f803bc
            scanEngine.__n6b86b273ff34fce19d6b804e(True)
            scanEngine.__n5feceb66ffc86f38d952786c(2)
            ' The ScanItem arguments are, in order, the setting key bq.anv, the name bq.xh and a
            ' default of False.
            enabledCheck.[Or](New ScanItem(bq.anv, bq.xh, False))
            Call New ToolTip().SetToolTip(enabledCheck, bq.anw)
            AttachEngineHandlers()

            ResetView()
            dt(__nd4735e3a265e16eee03f5971.__n7902699be42c8a8e46fbbb45.__n5feceb66ffc86f38d952786c(bq.anx))
        End Sub
        Private Sub ElapsedTimer_Tick(ByVal sender As Object, ByVal args As System.EventArgs)
            If Not isScanning Then Exit Sub
            ' Only the minute and second components of the elapsed time are shown and hours are
            ' dropped, so 1 h 2 min 5 s displays as 2 and 5.
            Dim elapsed As TimeSpan = DateTime.Now - scanStartTime
            Dim minutes, seconds As Integer
            minutes = elapsed.Minutes
            seconds = (DateTime.Now - scanStartTime).Seconds Mod 60
            elapsedLabel.Text = String.Format(bq.anu, minutes, seconds)

            ' Progress is polled on each tick rather than pushed by an engine event, and nothing
            ' is shown until the engine's progress object exists.
            If scanEngine.__n5feceb66ffc86f38d952786c IsNot Nothing Then
                UpdateProgress(scanEngine.__n5feceb66ffc86f38d952786c, scanEngine.__n2c624232cdd221771294dfbb)
            End If
        End Sub
        ''' <summary>
        ''' Spusti scan akcii
        ''' </summary>
        Private Sub BeginScan()
            resultView.r()
            Dim mode As __n5feceb66ffc86f38d952786c.__n29db0c6782dbd5000559ef4d
            ' Every item gets the same mode: v when enabledCheck is checked, f when it is not.
            mode = If(Me.enabledCheck.Checked, __n5feceb66ffc86f38d952786c.__n29db0c6782dbd5000559ef4d.v, __n5feceb66ffc86f38d952786c.__n29db0c6782dbd5000559ef4d.f)
            Dim items As List(Of __n5feceb66ffc86f38d952786c.__n0d4cf546316728934bc7e036)
            items = New List(Of __n5feceb66ffc86f38d952786c.__n0d4cf546316728934bc7e036)
            ' driveChecks stays Nothing until the handle is created, so a call before then returns
            ' without starting anything.
            If driveChecks Is Nothing Then Exit Sub
            For i As Integer = 0 To driveChecks.Length - 1
                If driveChecks(i) IsNot Nothing Then
                    If driveChecks(i).Checked Then
                        If driveInfos IsNot Nothing AndAlso driveInfos(i) IsNot Nothing Then
                            ' The third argument is rs as a percentage of rt. For example, rs 30
                            ' and rt 120 give 30 / 120 * 100 = 25.
                            items.Add(New __n5feceb66ffc86f38d952786c.__n0d4cf546316728934bc7e036(driveInfos(i).rc, mode, driveInfos(i).rs / driveInfos(i).rt * 100))
                        End If
                    End If
                End If
            Next
            ' When nothing is checked, no setting is written, the engine is not started and the
            ' controls stay enabled.
            If items.Count > 0 Then
                __n5feceb66ffc86f38d952786c.__n6068f86ff5e6d3a3e100e95f.__n6b86b273ff34fce19d6b804e(bq.ahu, DateTime.Now.ToString)
                W.jf(bq.ahu)

                ' The start time is set before isScanning and the timer, so the first tick never
                ' measures from an old start time.
                scanStartTime = DateTime.Now
                isScanning = True
                actionLink.Text = bq.ant
                actionLink.LinkColor = Color.Red
                scanEngine.__n5feceb66ffc86f38d952786c(items.ToArray)
                elapsedTimer.Start()
                itemList.Enabled = False
                enabledCheck.Enabled = False
            End If

        End Sub
        ''' <summary>
        ''' All seven registrations call the same overloaded member, which is chosen by delegate
        ''' type. Of the handlers, only OnResultFound, OnItemChanged and OnScanFinished do any work.
        ''' </summary>
        Private Sub AttachEngineHandlers()
            'nastavenie poheliadaca
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(Of __n5feceb66ffc86f38d952786c.__n8c1f1046219ddd216a023f79)(AddressOf OnScanPrepared))
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(Of __n5feceb66ffc86f38d952786c.__nbdfc9d00e1ef00b4a787af3f)(AddressOf OnScanStarted))
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(Of __n5feceb66ffc86f38d952786c.__ncc93d74f40e34574a7708650)(AddressOf OnStageStarted))
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(Of __n5feceb66ffc86f38d952786c.__ne5579172a569782858bedbd8)(AddressOf OnItemChanged))
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(Of __n5feceb66ffc86f38d952786c.__n66e23d5fd298f615e9c790ab)(AddressOf OnStageFinished))
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(AddressOf OnScanFinished))
            scanEngine.__n5feceb66ffc86f38d952786c(New EventHandler(Of __n5feceb66ffc86f38d952786c.__na6f34c6fe514128a8043565e)(AddressOf OnResultFound))
        End Sub
        Private Sub OnResultFound(ByVal sender As Object, ByVal args As __n5feceb66ffc86f38d952786c.__na6f34c6fe514128a8043565e)
            resultView.oz(args)
        End Sub
        ''' <summary>
        ''' Undoes what BeginScan set up: it stops the timer, re-enables itemList and enabledCheck,
        ''' and restores the idle link through ResetView.
        ''' </summary>
        Private Sub OnScanFinished(ByVal sender As Object, ByVal args As System.EventArgs)
            isScanning = False
            elapsedTimer.Stop()
            resultView.ox()
            itemList.Enabled = True
            enabledCheck.Enabled = True
            ResetView()
        End Sub

        ''' <summary>
        ''' Sets the idle state, both at construction and after each scan. The link reads bq.xe and
        ''' both bars return to zero.
        ''' </summary>
        Private Sub ResetView()
            actionLink.Text = bq.xe
            actionLink.Enabled = True
            actionLink.LinkColor = __n5feceb66ffc86f38d952786c.__n663400d73362c7f1b7a12f83.__n6b86b273ff34fce19d6b804e
            itemProgressBar.Value = 0
            totalProgressBar.Value = 0
            progressLabel.Text = bq.ann
            elapsedLabel.Text = String.Format(bq.ano)
            rateLabel.Text = bq.anp
            percentLabel.Text = bq.anq
            statusLabel.Text = bq.anr
            resultView.oy()
        End Sub
        Private Sub UpdateProgress(ByVal progress As __n5feceb66ffc86f38d952786c.b, ByVal path As String)
            Dim itemPercent, totalPercent As Integer
            ' Integer division on ULong, where the +1 keeps the divisor nonzero when e is 0. For
            ' example, E = 50 and e = 99 give 5000 \ 100 = 50.
            itemPercent = progress.E * 100UL \ (progress.e + 1UL)
            ' Capped at 99, so the item bar never reads complete while the engine is still
            ' reporting.
            If itemPercent >= 100 Then
                itemPercent = 99
            End If
            If itemPercent < 0 Then
                itemPercent = 0
            End If

            itemProgressBar.Value = itemPercent
            ' The six stages share the total bar equally. Stage 3 at 60% gives 200 \ 6 + 60 \ 6 =
            ' 33 + 10 = 43, and stage 7 gives 100 or more, which is then capped to 99.
            totalPercent = (progress.__n5feceb66ffc86f38d952786c - 1) * 100 \ 6 + itemPercent \ 6
            If totalPercent < 0 Then
                totalPercent = 0
            End If
            If totalPercent >= 100 Then
                totalPercent = 99
            End If
            totalProgressBar.Value = totalPercent
            Dim stageText As String
            ' Stage 7 shows bq.abq in place of its number and has no item percentage. Other stages
            ' show their number out of 6.
            stageText = If(progress.__n5feceb66ffc86f38d952786c <> 7, progress.__n5feceb66ffc86f38d952786c.ToString, bq.abq)
            progressLabel.Text = String.Format(bq.anj, stageText, 6, GetStageName(progress.__n5feceb66ffc86f38d952786c), If(progress.__n5feceb66ffc86f38d952786c <> 7, itemPercent & bq.ank, bq.sx))
            If path IsNot Nothing Then
                currentPathLabel.Text = bq.sx & path
            Else
                currentPathLabel.Text = bq.abq
            End If
            rateLabel.Text = bq.anl & progress.__n6b86b273ff34fce19d6b804e()
            Dim ratePercent As Integer
            ' Fix truncates toward zero, so D = 2 and d = 3 give 66, not 67.
            ratePercent = CInt(Fix(CSng(progress.D) / CSng(progress.d) * 100.0F))
            percentLabel.Text = String.Format(bq.anm, ratePercent)
        End Sub

        Private Sub OnStageFinished(ByVal sender As Object, ByVal args As __n5feceb66ffc86f38d952786c.__n66e23d5fd298f615e9c790ab)

        End Sub

        Private Sub OnItemChanged(ByVal sender As Object, ByVal args As __n5feceb66ffc86f38d952786c.__ne5579172a569782858bedbd8)
            statusLabel.Text = String.Format(bq.ani, args.__n6b86b273ff34fce19d6b804e, args.__nd4735e3a265e16eee03f5971)

        End Sub

        Private Sub OnStageStarted(ByVal sender As Object, ByVal args As __n5feceb66ffc86f38d952786c.__ncc93d74f40e34574a7708650)

        End Sub

        Private Sub OnScanStarted(ByVal sender As Object, ByVal args As __n5feceb66ffc86f38d952786c.__nbdfc9d00e1ef00b4a787af3f)

        End Sub

        Private Sub OnScanPrepared(ByVal sender As Object, ByVal args As __n5feceb66ffc86f38d952786c.__n8c1f1046219ddd216a023f79)

        End Sub

        ''' <summary>
        ''' The list is built here rather than in the constructor, so driveInfos and driveChecks
        ''' exist only once the window handle does.
        ''' </summary>
        Private Sub ScanForm_HandleCreated(ByVal sender As Object, ByVal args As EventArgs)
            driveInfos = [Of].ra
            CreateDriveChecks()
        End Sub
        Private Sub CreateDriveChecks()
            ' ReDim replaces any earlier array, so a recreated handle rebuilds the list from a
            ' fresh [Of].ra.
            ReDim Me.driveChecks(Me.driveInfos.Length - 1)
            For i As Integer = 0 To driveInfos.Length - 1
                Me.driveChecks(i) = New e
                Me.driveChecks(i).Text = String.Format(bq.abm, driveInfos(i).rc, driveInfos(i).rR, driveInfos(i).qw)
                ' Each entry's checked state is keyed by its position, bq.anh followed by the
                ' index, and defaults to on. The third entry, for example, uses bq.anh & 2.
                Me.driveChecks(i).[Or](New ScanItem(bq.anh & i, True))
            Next
            itemList.Op(Me.driveChecks)
        End Sub
        ''' <summary>
        ''' Maps stages 1 to 7 to their names. Any other number, including 0, falls back to bq.ang.
        ''' </summary>
        Private Function GetStageName(ByVal stage As Integer) As String
            If stage = 1 Then
                Return bq.amy
            ElseIf stage = 2 Then
                Return bq.amz
            ElseIf stage = 3 Then
                Return bq.ana
            ElseIf stage = 4 Then
                Return bq.anb
            ElseIf stage = 5 Then
                Return bq.anc
            ElseIf stage = 6 Then
                Return bq.ane
            ElseIf stage = 7 Then
                Return bq.anf
            Else
                Return bq.ang
            End If

        End Function

        Private Sub ActionLink_LinkClicked(ByVal sender As Object, ByVal args As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            ' There are three cases. If ap.yG is False, the modal Oa dialog is shown and then
            ' disposed. Otherwise an idle form starts a scan, and a form that is scanning calls
            ' km.
            If Not ap.yG Then
                Using dialog As New Oa
                    dialog.ShowDialog()
                End Using
            ElseIf Not isScanning Then
                BeginScan()
            Else
                km()
            End If
        End Sub

        ''' <summary>
        ''' Zacne prehladavanie ak nie je spustene
        ''' </summary>
        Public Sub StartIfIdle() Implements __n5feceb66ffc86f38d952786c.__n6065aa3f41f406037b6a931b._0
            ' The isScanning check means repeated calls during a scan never start a second one.
            If Not isScanning Then BeginScan()
        End Sub

    End Class
End Namespace
