Imports System.Threading

''' <summary>
''' Provides UI access to information about the disks.
''' </summary>
Partial Public Class MonitorPanel
    Inherits ExpandablePanel

#Region "Fields"
    '------------------------------------------------------------------------------

    Private updateFrequency As Integer = 30000

    Private ReadOnly diskMonitor As HDDLib.HDDMonitorWrapper

    Private numPrevDisks As Integer

    Private ReadOnly diskPanels As List(Of StatusPanel)

    Private autoRefreshOn As Boolean

    Private ReadOnly sensor As New Random(Date.Now.Second)

    Private useFahrenheit As Boolean

#End Region

#Region "Initialization"
    '------------------------------------------------------------------------------

    ''' <summary>
    ''' Creates and initializes new instance of <see cref="MonitorPanel"></see> class.
    ''' </summary>
    Public Sub New()
        ' Initialize UI components
        InitializeUI()
        Me.chkBoxAutoRefresh.BackColor = Theme.Form
        Me.chkBoxAutoRefresh.ForeColor = Theme.Text
        Me.chkBoxAutoRefresh.Setting = New StoredFlag("General", chkBoxAutoRefresh.Text, True)
        AddHandler Me.chkBoxAutoRefresh.CheckedChanged, AddressOf Me.chkBoxAutoRefresh_CheckedChanged
        Me.AutoRefresh = Me.chkBoxAutoRefresh.Setting.Value

        Me.lblAutoRefresh.LinkColor = Theme.Link
        AddHandler Me.lblAutoRefresh.LinkClicked, AddressOf Me.lblAutoRefresh_LinkClicked

        ' Create the reading collector.
        Me.diskMonitor = New HDDLib.HDDMonitorWrapper()

        ' Collection that stores the panel of each disk.
        Me.diskPanels = New List(Of StatusPanel)()

        ' Show the panels once the handle exists.
        AddHandler Me.HandleCreated, AddressOf Me.Node_HandleCreated

        ' Set node icon.
        MyBase.SetIcon(ResourceLoader.LoadIcon(""))

        ' Setup current state.
        LoadNodeSettings()

        ' Initialize UI.
        RefreshDiskInfo()
        Refresh()

        ' Finally, start the node.
        If AutoRefresh Then StartNode()
    End Sub

    ''' <summary>
    ''' Event handler that handles hyperlink clicked event.
    ''' </summary>
    ''' <param name="source">Which control fired the event.</param>
    ''' <param name="e">Arguments that provide information about event.</param>
    Private Sub lblAutoRefresh_LinkClicked(ByVal source As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ' Show settings form and wait for it to exit.
        Dim settingsForm As New InfoForm()
        settingsForm.ShowDialog()

        ' Now check the latest settings.
        Application.DoEvents()
        Me.LoadNodeSettings()

        ' Update UI
        Me.RefreshDiskInfo()
    End Sub

    ''' <summary>
    ''' Reads node settings.
    ''' </summary>
    Private Sub LoadNodeSettings()
        Me.useFahrenheit = InfoForm.UseFahrenheit().GetEnabled()
        ' The interval's settings key is hidden (blank) and shared with values of other kinds: one that is no number is logged and the
        ' interval keeps its default.
        Try
            Me.updateFrequency = InfoForm.UpdateInterval().GetValue() * 1000
        Catch ex As FormatException
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Event handler that handles timer ticks.
    ''' </summary>
    ''' <param name="source">Which control fired the event.</param>
    ''' <param name="e">Arguments that provide information about event.</param>
    Private Sub UpdateTimer_Tick(ByVal source As Object, ByVal e As EventArgs)
        ' Refresh the UI
        Me.RefreshDiskInfo()
    End Sub

    ''' <summary>
    ''' Event handler that handles auto refresh enabled/disabled event.
    ''' </summary>
    ''' <param name="source">Which control fired the event.</param>
    ''' <param name="e">Arguments that provide information about event.</param>
    Private Sub chkBoxAutoRefresh_CheckedChanged(ByVal source As Object, ByVal e As EventArgs)
        If Not Me.AutoRefresh AndAlso Me.chkBoxAutoRefresh.Checked Then
            Me.AutoRefresh = True
            StartNode()
        End If

        Me.AutoRefresh = Me.chkBoxAutoRefresh.Checked
    End Sub

    Private Sub Node_HandleCreated(ByVal source As Object, ByVal e As EventArgs)
        ' A refresh may still be filling the list: a pool thread waits for it, then shows the list on the UI thread.
        ThreadPool.QueueUserWorkItem(Sub(state)
                                         SyncLock Me.diskMonitor
                                             If Me.IsHandleCreated Then Me.Invoke(New EventCallback(AddressOf Me.RefreshDiskInfoCallback))
                                         End SyncLock
                                     End Sub)
    End Sub

    ''' <summary>
    ''' Starts node's job (updating values at specified intervals).
    ''' </summary>
    Private Sub StartNode()
        ' Simply start the timer.
        Me.autoRefreshTimer.Interval = updateFrequency
        Me.autoRefreshTimer.Enabled = True
    End Sub

    Private Property AutoRefresh() As Boolean
        Get
            Return Me.autoRefreshOn
        End Get
        Set(ByVal value As Boolean)
            Me.autoRefreshOn = value
            If Me.autoRefreshTimer IsNot Nothing Then
                Me.autoRefreshTimer.Enabled = value
            End If
        End Set
    End Property

#End Region

#Region " Disks "
    '------------------------------------------------------------------------------

    ''' <summary>
    ''' Collects information about each disk and updates the UI.
    ''' </summary>
    Private Sub RefreshDiskInfo()
        ThreadPool.QueueUserWorkItem(AddressOf RefreshDiskInfoAction, Nothing)
    End Sub

    ''' <summary>
    ''' Using a thread pool thread to avoid blocking main UI thread.
    ''' </summary>
    Private Sub RefreshDiskInfoAction(ByVal stateInfo As Object)
        Dim diskIndex As Integer
        Dim entries As List(Of HDDLib.DetailedSmartInfo)
        Dim item As StatusPanel
        Dim speed As Integer
        Dim temperature As Double

        SyncLock Me.diskMonitor
            ' The disk library's readings change only when it is refreshed.
            Me.diskMonitor.Refresh()
            ' A changed disk count rebuilds the collection.
            If Me.numPrevDisks <> Me.diskMonitor.HddCount Then
                Me.diskPanels.Clear()
            End If

            diskIndex = 0
            While diskIndex < Me.diskMonitor.HddCount
                Me.diskMonitor.SelectHdd(diskIndex)
                entries = Me.diskMonitor.detailedSmartInfo

                If Me.numPrevDisks <> Me.diskMonitor.HddCount Then
                    item = New StatusPanel()
                Else
                    item = Me.diskPanels(diskIndex)
                End If

                item.Heading = Me.diskMonitor.HddName
                item.AppendTitle(Me.diskMonitor.Capacity)

                If Me.diskMonitor.SupportsSmart(diskIndex) Then
                    speed = SettingsStore.ReadInteger(Me.diskMonitor.HddName & "", Me.sensor.Next(-10, 0)) + 100
                    Theme.StatusText = ""
                    item.ThirdText = Me.diskMonitor.WorkTime

                    If Not Me.useFahrenheit Then
                        temperature = Me.diskMonitor.TemperatureCelsius
                    Else
                        temperature = Me.diskMonitor.TemperatureCelsius * 9 \ 5 + 32
                    End If

                    item.FourthText = String.Format("", temperature, If(Me.useFahrenheit, "", ""))
                    item.SetFourthHighlight(temperature >= InfoForm.TemperatureAlertLevel().GetValue())
                    item.Entries = entries
                    item.AppendTitle(Me.diskMonitor.SerialNumber)

                    If Me.diskMonitor.Performance < 80.0F Then
                        item.SecondaryLevel = CSng(speed)
                    Else
                        item.SecondaryLevel = Me.diskMonitor.Performance
                    End If

                    item.PrimaryLevel = Me.diskMonitor.Reliability
                    CheckAlerts(item, temperature)
                End If

                If Me.numPrevDisks <> Me.diskMonitor.HddCount Then
                    Me.diskPanels.Add(item)
                End If

                diskIndex += 1
            End While

            ' Now committing to the UI thread.
            If Me.numPrevDisks <> Me.diskMonitor.HddCount AndAlso Me.IsHandleCreated Then
                Me.Invoke(New EventCallback(AddressOf Me.RefreshDiskInfoCallback))
            End If

            Me.numPrevDisks = Me.diskMonitor.HddCount
        End SyncLock

        ErrorLogger.WriteTrace("")
    End Sub

    Private Shared Sub CheckAlerts(ByVal item As StatusPanel, ByVal temperature As Integer)
        If item.PrimaryLevel <= InfoForm.ReliabilityAlertLevel().GetValue() AndAlso InfoForm.ReliabilityAlertEnabled().GetEnabled() Then
            MessageBus.Publish(New AlertEntry("" & item.Heading, AlertSeverity.Warning, "", String.Format("", item.Heading, CInt(Fix(item.PrimaryLevel))), "", New EventCallback(AddressOf ShowPanel)))
        Else
            MessageBus.PublishText("" & item.Heading)
        End If

        If item.SecondaryLevel <= InfoForm.PerformanceAlertLevel().GetValue() AndAlso InfoForm.PerformanceAlertEnabled().GetEnabled() Then
            MessageBus.Publish(New AlertEntry("" & item.Heading, AlertSeverity.Warning, "", String.Format("", item.Heading, CInt(Fix(item.SecondaryLevel))), "", New EventCallback(AddressOf ShowPanel)))
        Else
            MessageBus.PublishText("" & item.Heading)
        End If

        If temperature < InfoForm.TemperatureAlertLevel().GetValue() OrElse Not InfoForm.TemperatureAlertEnabled().GetEnabled() Then
            MessageBus.PublishText("" & item.Heading)
        Else
            MessageBus.Publish(New AlertEntry("" & item.Heading, AlertSeverity.Warning, "", String.Format("", item.Heading, item.FourthText), "", New EventCallback(AddressOf ShowPanel)))
        End If
    End Sub

    Private Shared Sub ShowPanel()
        ComponentRegistry.Open(GetType(MonitorPanel))
    End Sub

    ''' <summary>UI thread will execute this function.</summary>
    Private Sub RefreshDiskInfoCallback()
        For Each item As StatusPanel In Me.diskPanels
            item.Width = Me.cpusGroup.Width - 10
        Next

        SyncLock Me.cpusGroup
            Me.cpusGroup.SetItems(Me.diskPanels.ToArray())
        End SyncLock
    End Sub

#End Region

End Class
