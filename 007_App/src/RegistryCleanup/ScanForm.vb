' Runs a cleanup scan from a form with one check box per source, a start/stop link, two progress
' bars and elapsed-time labels, all driven by a ScanEngine. The constructor registers the form's
' handlers with the engine and resets the UI, but the source list is built only once the window
' handle exists. Starting collects a ScanResult for each checked source and passes the array to
' the engine, and a 50 ms timer then polls the engine to redraw progress. scanner_Finished
' re-enables the controls and calls Reset, while isScanning decides whether the link starts or
' stops.
Imports NorlaRia.Base

Namespace RegistryCleanup
    Partial Public Class ScanForm
        Implements IRefreshable

        ''' <summary>
        ''' Filled in ScanForm_HandleCreated; index i here matches index i in sourceBoxes, and
        ''' anStart relies on that pairing.
        ''' </summary>
        Private sources As ScanComponent()
        Private sourceBoxes As ScanCheckBox()
        Private scanner As ScanEngine
        ''' <summary>
        ''' True from a successful anStart until StopClean or scanner_Finished; it picks start or
        ''' stop on the link, and each timer tick returns at once while it is False.
        ''' </summary>
        Private isScanning As Boolean
        Private scanStartTime As DateTime
        Private elapsedTimer As System.Windows.Forms.Timer

        Sub New()
            InitializeComponent()
            elapsedTimer = New System.Windows.Forms.Timer()

            elapsedTimer.Interval = 50
            AddHandler elapsedTimer.Tick, AddressOf elapsedTimer_Tick
            stepProgress.BackColor = CONSTS.MAIN_BACK_COLOR
            totalProgress.BackColor = CONSTS.MAIN_BACK_COLOR
            selectAllBox.BackColor = CONSTS.MAIN_BACK_COLOR
            stepProgress.ForeColor = CONSTS.MAIN_FORE_COLOR
            totalProgress.ForeColor = CONSTS.MAIN_FORE_COLOR
            selectAllBox.ForeColor = CONSTS.MAIN_FORE_COLOR

            ' Sources are loaded when the handle is created, so sourceBoxes is Nothing before that
            ' and anStart exits early.
            AddHandler Me.HandleCreated, AddressOf ScanForm_HandleCreated
            AddHandler actionLink.LinkClicked, AddressOf actionLink_LinkClicked


            scanner = New ScanEngine()
            CType(scanner, IScanControl).__n6b86b273ff34fce19d6b804e(True)
            CType(scanner, IScanControl).__n5feceb66ffc86f38d952786c(2)
            selectAllBox.Item = New SettingOption("AllowSearchForErrors", "При сканировании, искать ошибки", False)
            Dim tip As New ToolTip()
            tip.SetToolTip(selectAllBox, "Если поставить флажок, очистка займет больше времени(Рекомеднуется)")

            LoadCategories()
            Reset()

            Me.v(Bitmaps.BitmapManager.GetIcon("clear"))
        End Sub

        ''' <summary>
        ''' Minutes and Seconds are TimeSpan components, each in 0–59. Progress is redrawn only when
        ''' the engine returns a state that is not Nothing.
        ''' </summary>
        Private Sub elapsedTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
            If Not isScanning Then Exit Sub
            Dim minutes As Integer
            Dim seconds As Integer
            Dim elapsed As TimeSpan
            elapsed = DateTime.Now - scanStartTime
            minutes = elapsed.Minutes
            seconds = (DateTime.Now - scanStartTime).Seconds Mod 60
            elapsedLabel.Text = String.Format("Времени прошло {0} мин. {1} сек.", minutes, seconds)
            If scanner.__n5feceb66ffc86f38d952786c() IsNot Nothing Then
                UpdateProgress(scanner.__n5feceb66ffc86f38d952786c(), scanner.__n7902699be42c8a8e46fbbb45())
            End If
        End Sub
        ''' <summary>
        ''' With no box checked, or before the boxes exist, nothing is written or started and the UI
        ''' stays idle.
        ''' </summary>
        Private Sub anStart()
            resultsPanel.K()
            ' A checked selectAllBox selects ScanMode.ASOptimization, otherwise
            ' ScanMode.FullRestart.
            Dim mode As ScanMode = If(selectAllBox.Checked, ScanMode.ASOptimization, ScanMode.FullRestart)
            Dim results As New List(Of ScanResult)
            If (sourceBoxes Is Nothing) Then Exit Sub
            For i As Integer = 0 To sourceBoxes.Length - 1
                If (sourceBoxes(i) IsNot Nothing AndAlso sourceBoxes(i).Checked) Then
                    If sources IsNot Nothing AndAlso sources(i) IsNot Nothing Then
                        ' VB / is floating-point division, so the ratio is not truncated before
                        ' scaling; e.g. 1 and 4 give 25.
                        results.Add(New ScanResult(sources(i).bgk(), mode, sources(i).bgl() / sources(i).KE() * 100))

                    End If
                End If
            Next
            If results.Count > 0 Then
                SettingsManager.Write("LastClean", DateTime.Now.ToString())
                S.aan("LastClean")

                scanStartTime = DateTime.Now
                isScanning = True

                actionLink.Text = "Закончить очистку"
                actionLink.LinkColor = Color.Red
                scanner.__n5feceb66ffc86f38d952786c(results.ToArray())
                elapsedTimer.Start()
                sourceList.Enabled = False
                selectAllBox.Enabled = False

            End If

        End Sub
        ''' <summary>
        ''' The link stays disabled until Reset runs, which scanner_Finished calls. The timer keeps
        ''' running, but its ticks return early.
        ''' </summary>
        Private Sub StopClean()
            statusLabel.Text = ResourceStrings.bra()
            actionLink.Text = ResourceStrings.cdu()
            actionLink.Enabled = False
            actionLink.LinkColor = CONSTS.LINK_COLOR
            isScanning = False
            scanner.__n5feceb66ffc86f38d952786c(False)
        End Sub

        ''' <summary>
        ''' Despite its name, this only registers the seven engine handlers; it runs from the
        ''' constructor, before any scan can start.
        ''' </summary>
        Private Sub LoadCategories()
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(Of ScanStartedEventArgs)(AddressOf scanner_ScanStarted))
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(Of ScanCompletedEventArgs)(AddressOf scanner_ScanCompleted))
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(Of ScanCancelledEventArgs)(AddressOf scanner_ScanCancelled))
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(Of ScanProgressEventArgs)(AddressOf scanner_ScanProgress))
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(Of ScanWarningEventArgs)(AddressOf scanner_ScanWarning))
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(AddressOf scanner_Finished))
            scanner.__n5feceb66ffc86f38d952786c(New EventHandler(Of ScanItemEventArgs)(AddressOf scanner_ItemFound))
        End Sub

        Private Sub scanner_ItemFound(ByVal sender As Object, ByVal e As ScanItemEventArgs)
            resultsPanel.bbq(e)
        End Sub

        ''' <summary>
        ''' isScanning is cleared and the timer is stopped before Reset, so no later tick overwrites
        ''' the reset labels.
        ''' </summary>
        Private Sub scanner_Finished(ByVal sender As Object, ByVal e As EventArgs)
            isScanning = False
            elapsedTimer.Stop()
            resultsPanel.bbo()
            sourceList.Enabled = True
            selectAllBox.Enabled = True
            Reset()
        End Sub


        Private Sub Reset()
            actionLink.Text = "Начать скан"
            actionLink.Enabled = True
            actionLink.LinkColor = CONSTS.LINK_COLOR
            stepProgress.Value = 0
            totalProgress.Value = 0
            actionLabel.Text = ResourceStrings.cdp()
            elapsedLabel.Text = String.Format(ResourceStrings.cdq())
            sizeLabel.Text = ResourceStrings.cdr()
            percentLabel.Text = ResourceStrings.cds()
            currentItemLabel.Text = "StatusText"
            resultsPanel.bbp()
        End Sub

        Private Sub UpdateProgress(ByVal state As IProgressState, ByVal status As String)
            ' Integer division on ULong; the +1 keeps the divisor above zero, and the result is
            ' then held in 0–99. E.g. 50 and 99 give 5000 \ 100 = 50.
            Dim newProgress As Integer = CInt(state.e() * 100UL \ (state.D() + 1UL))
            If newProgress >= 100 Then
                newProgress = 99
            End If
            If newProgress < 0 Then
                newProgress = 0
            End If

            stepProgress.Value = newProgress
            ' Each earlier category adds 100 \ 6 and the current step adds a sixth of its percent;
            ' e.g. category 3 at 50 gives 200 \ 6 + 50 \ 6 = 33 + 8 = 41.
            Dim categoryComletePercents As Integer = (state.__n5feceb66ffc86f38d952786c() - 1) * 100 \ 6 + newProgress \ 6
            If categoryComletePercents < 0 Then categoryComletePercents = 0
            If categoryComletePercents >= 100 Then categoryComletePercents = 99
            totalProgress.Value = categoryComletePercents
            ' Index 7 lies past the six counted categories, so the label shows
            ' ResourceStrings.bra() instead of the number and bkp() instead of a percent.
            Dim queueText As String = If(state.__n5feceb66ffc86f38d952786c() <> 7, state.__n5feceb66ffc86f38d952786c().ToString(), ResourceStrings.bra())
            actionLabel.Text = String.Format(ResourceStrings.cdl(), queueText, 6, GetCategoryNameFromId(state.__n5feceb66ffc86f38d952786c()), If(state.__n5feceb66ffc86f38d952786c() <> 7, newProgress & "%", ResourceStrings.bkp()))
            If status IsNot Nothing Then
                statusLabel.Text = ResourceStrings.bkp() & status
            Else
                statusLabel.Text = ResourceStrings.bra()
            End If
            sizeLabel.Text = "Общее время очистки: " & state.__n6b86b273ff34fce19d6b804e()
            ' Computed in Single, then truncated by Fix; e.g. 3 and 12 give 25.
            Dim foundPercent As Integer = CInt(Fix(CSng(state.d()) / CSng(state.C()) * 100.0F))
            percentLabel.Text = String.Format("Найдено мусорных данных: {0}", foundPercent)
        End Sub

        Private Sub scanner_ScanWarning(ByVal sender As Object, ByVal e As ScanWarningEventArgs)
        End Sub

        Private Sub scanner_ScanProgress(ByVal sender As Object, ByVal e As ScanProgressEventArgs)
            currentItemLabel.Text = String.Format(ResourceStrings.cdk(), e.__n6b86b273ff34fce19d6b804e, e.__nd4735e3a265e16eee03f5971)
        End Sub

        Private Sub scanner_ScanCancelled(ByVal sender As Object, ByVal e As ScanCancelledEventArgs)
        End Sub

        Private Sub scanner_ScanCompleted(ByVal sender As Object, ByVal e As ScanCompletedEventArgs)
        End Sub

        Private Sub scanner_ScanStarted(ByVal sender As Object, ByVal e As ScanStartedEventArgs)
        End Sub

        Private Sub ScanForm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)
            sources = SourceFinder.Ki()
            LoadCategoriesSettings()
        End Sub
        Private Sub LoadCategoriesSettings()
            ' Each box's enabled state is stored under CategoryEnabledState plus its index,
            ' default True, so the saved state follows the position in sources, not the source
            ' itself.
            sourceBoxes = New ScanCheckBox(sources.Length - 1) {}
            For i As Integer = 0 To sources.Length - 1
                sourceBoxes(i) = New ScanCheckBox()
                sourceBoxes(i).Text = String.Format("{0} ({1}) [{2}]", sources(i).bgk(), sources(i).KV(), sources(i).KR())
                sourceBoxes(i).Item = New SettingOption("CategoryEnabledState" & i.ToString(), True)
            Next
            sourceList.bcz(sourceBoxes)
        End Sub
        ''' <summary>
        ''' Maps indexes 1–7 to short codes; any other value, 0 included, gives St.
        ''' </summary>
        Private Function GetCategoryNameFromId(ByVal categoryId As Integer) As String
            If categoryId = 1 Then
                Return "FS"
            ElseIf categoryId = 2 Then
                Return "PB"
            ElseIf categoryId = 3 Then
                Return "AP"
            ElseIf categoryId = 4 Then
                Return "UP"
            ElseIf categoryId = 5 Then
                Return "MD"
            ElseIf categoryId = 6 Then
                Return "PR"
            ElseIf categoryId = 7 Then
                Return "En"
            End If
            Return "St"
        End Function

        ''' <summary>
        ''' If X.acd() returns False, only ConfirmationForm is shown modally and nothing starts or
        ''' stops; otherwise the link toggles on isScanning.
        ''' </summary>
        Private Sub actionLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If Not X.acd() Then
                Dim dialog As New ConfirmationForm()
                dialog.ShowDialog()
                Return
            End If
            If Not isScanning Then
                anStart()
            Else
                StopClean()
            End If
        End Sub

        ''' <summary>
        ''' Only starts a scan when idle; unlike the link, it never stops one and does not check
        ''' X.acd().
        ''' </summary>
        Public Sub RequestScan() Implements IRefreshable.RequestScan
            If Not isScanning Then
                anStart()
            End If
        End Sub


    End Class


End Namespace
