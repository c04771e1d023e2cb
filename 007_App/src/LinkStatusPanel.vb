''' <summary>
''' Панель со ссылками состояния лицензии
''' </summary>
Partial Public NotInheritable Class LinkStatusPanel
    ''' <summary>
    ''' Конструктор
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The links' colours set here are what BlinkControl later overwrites, alternating red with
        ' the panel's fore colour and finishing on red.
        Me.ForeColor = Theme.y
        Me.BackColor = Theme.ad
        Me.llSmartView.LinkColor = Theme.w
        Me.llPanic.LinkColor = Theme.w
        Me.llInstallHDDObserver.LinkColor = Theme.w
        ' Each time LicenseManager raises Invalidated, the status is recomputed through the
        ' event-signature overload.
        AddHandler LicenseManager.Invalidated, AddressOf UpdateStatus
    End Sub

    Private Sub UpdateStatus(ByVal sender As Object, ByVal e As EventArgs)
        UpdateStatus()
    End Sub
#Region "Smart"
    Private Sub llSmartView_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim daysLeft As Integer = LicenseManager.DaysLeft
            ' Zero or negative days (for example 0) leads to the prompt; with days left, nothing
            ' happens before the refresh.
            If Not (daysLeft > 0) Then
                ' Any answer other than Yes returns early and skips the final UpdateStatus.
                If Not (ErrorLogger.a("") = DialogResult.Yes) Then
                    Return
                End If
                SessionState2.a()
            End If
        Catch ex As Exception
            ' A failure is logged and then followed by the same call the Yes answer makes.
            ErrorLogger.a(ex)
            SessionState2.a()
        End Try
        UpdateStatus()
    End Sub
#End Region

#Region "Устанроиить HDDObserver"


    Private Sub llInstallHDDObserver_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' This link does nothing but refresh the status.
        UpdateStatus()
    End Sub
#End Region
    ''' <summary>
    ''' Начать обновление контрола
    ''' </summary>
    Public Sub StartBackgroundWatch()
        ' Skipped in the designer so that no license checks, prompts or pool threads run while the
        ' form is being edited.
        If Me.DesignMode Then Return
        Try
            ' The prompt appears only when the product is unlicensed, has days left and is also
            ' expired; any single opposite condition skips it.
            Dim skipPrompt As Boolean = LicenseManager.IsLicensed OrElse Not LicenseManager.HasDaysLeft OrElse Not LicenseManager.IsExpired
            If Not skipPrompt Then
                If ErrorLogger.a("") = DialogResult.Yes Then
                    SessionState2.a()
                    UpdateStatus()
                    Return
                End If
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
        UpdateStatus()
        If Not LicenseManager.IsLicensed Then
            ' BlinkControl sleeps between colour changes, so it runs on a pool thread to avoid
            ' blocking the UI thread.
            System.Threading.ThreadPool.QueueUserWorkItem(AddressOf BlinkControl)
        End If
    End Sub

    ''' <summary>
    ''' Обновить состояние контейнера
    ''' </summary>
    Private Sub UpdateStatus()
        ' The warning link is shown only while unlicensed.
        llPanic.Visible = Not LicenseManager.IsLicensed
        If Not LicenseManager.IsLicensed Then
            Dim hasDaysLeft As Boolean = LicenseManager.HasDaysLeft
            llPanic.Text = "Внимание"
            ' Having days left or not being expired both publish the remaining-days alert; only an
            ' expired state with no days left publishes the alert without a number.
            If hasDaysLeft Then
                ShowToolTip(LicenseManager.DaysLeft)
            ElseIf Not LicenseManager.IsExpired Then
                ShowToolTip(LicenseManager.DaysLeft)
            Else
                ShowToolTip()
            End If
        Else
            ' When licensed, an empty text is published instead of an alert.
            MessageBus.PublishText("")
        End If
    End Sub

    ''' <summary>
    ''' Заставить контол мигать
    ''' </summary>
    Private Sub BlinkControl(ByVal state As Object)
        ' 0 To 14 gives 15 cycles of 500 ms red and 500 ms normal, about 15 seconds.
        For i As Int32 = 0 To 14
            SetLinkColor(Drawing.Color.Red)
            Threading.Thread.Sleep(500)
            SetLinkColor(Theme.y)
            Threading.Thread.Sleep(500)
        Next
        SetLinkColor(System.Drawing.Color.Red)
    End Sub

    ' The blinking runs on a pool thread; the links are recoloured on the panel's own thread (Mono's text
    ' measuring is not safe from two threads), and not at all once the panel is gone.
    Private Sub SetLinkColor(ByVal color As Drawing.Color)
        Try
            If IsDisposed OrElse Not IsHandleCreated Then Return
            If InvokeRequired Then
                Invoke(New Action(Of Drawing.Color)(AddressOf SetLinkColor), color)
            Else
                llSmartView.LinkColor = color
                llPanic.LinkColor = color
            End If
        Catch ex As Exception When TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is InvalidOperationException
        End Try
    End Sub
#Region "Гиперссылка «Внимание»"
    Private Sub llPanic_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Try
                ' If the process cannot be started, the message below shows the same address so it
                ' can be opened by hand.
                System.Diagnostics.Process.Start(Theme.g)
            Catch
                ErrorLogger.a(String.Format("Теперь вы наш пользователь, хороший пользователь!" & vbNewLine & "Посетите {0} в любой удобный момент, когда будет доступно интернет-соединение, чтобы узнать что нового!", Theme.g), "Проверка обновления")
            End Try
        Catch ex As Exception
            ' Catches failures of the fallback message itself.
            ErrorLogger.b(ex)
        End Try
    End Sub
#End Region
#Region "Окна полезности"
    Private Sub ShowToolTip(ByVal daysLeft As Integer)
        ' The remaining days are sent as the bare number text, for example "7".
        MessageBus.Publish(New AlertEntry("Диагностика", AlertSeverity.a, "", String.Format("{0}", daysLeft), "Закрыть", New EventCallback(AddressOf CloseDiagnostic), False))
    End Sub
    Private Sub ShowToolTip()
        MessageBus.Publish(New AlertEntry("Диагностика", AlertSeverity.a, "", "", "Закрыть", New EventCallback(AddressOf CloseDiagnostic), False))
    End Sub
    ''' <summary>
    ''' Passed to each alert as its callback next to "Закрыть"; the refresh that follows may publish
    ''' a new alert.
    ''' </summary>
    Private Sub CloseDiagnostic()
        SessionState2.a()
        UpdateStatus()
    End Sub

#End Region

End Class
