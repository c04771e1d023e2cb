' Base form for scan panels. Derived classes supply the checkboxes, radar and two links through
' Get methods, and InitializeScan must run before anything else uses those fields. The start link
' toggles: a first click starts a scan, and a second click clears m_scanStarted so the item loop
' stops, then resets the checkboxes. StartScan stamps and notifies each id, then runs the items
' either on the calling thread or on a pool thread, passing checkbox and link updates back to the
' UI thread. Item events refresh the clean-all link and radar, and the panel returns to idle once
' no item is scanning.
Imports System.Windows.Forms
Imports System.Threading
Imports NorlaRia.Base

Namespace RegistryCleanup
''' <summary>
''' Implements basic window and behaviour
''' </summary>
''' <remarks></remarks>
Partial Public MustInherit Class ScanPanelBase(Of T As {EventArgs, ICheckableItem})
    Inherits BaseForm
    Implements IRefreshable

    Protected m_checkBoxes As CheckBoxItem(Of T)()
    Protected m_radar As IRadar
    Protected m_clearAllLink As LinkLabel
    Protected m_startScanLink As LinkLabel
    Protected m_scanStarted As Boolean
    Protected m_init As Boolean

    Protected Sub New()
    End Sub

    ''' <summary>
    ''' Each checkbox binds to a setting key built from the operation name and its index, so the
    ''' order from GetCheckBoxes decides the key; for example, the third checkbox gets index 2.
    ''' </summary>
    Protected Sub InitializeScan()
        m_checkBoxes = Me.GetCheckBoxes()
        m_radar = Me.GetRadar()
        m_clearAllLink = Me.GetClearAllLink()
        m_startScanLink = Me.GetStartScan()

        m_startScanLink.LinkColor = CONSTS.LINK_COLOR
        m_clearAllLink.LinkColor = CONSTS.LINK_COLOR

        Dim itemChangedHandler As EventHandler(Of T) = AddressOf HandleItemChanged
        Dim i As Int32 = 0

        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            item.AddTraceInfoEventHandler(itemChangedHandler)
            item.AddCheckedStateChangedHandler(AddressOf OnItemCheckedChanged)
            item.GetCheckBox().Item = New SettingOption(String.Format(ResourceStrings.SettingKeyFormat(), GetOperationName(), i))
            i += 1
        Next

        AddHandler m_startScanLink.Click, AddressOf StartScanLinkClicked
        AddHandler m_clearAllLink.Click, AddressOf ClearAllLinkClicked
        ' m_init tells Dispose that the fields exist, so UnInit can run safely.
        m_init = True
        UpdateClearAllString()
    End Sub


    Private Sub ClearAllLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' When clearing is not permitted, only the confirmation dialog is shown and nothing is
        ' cleared.
        If Not FeatureAccess.CanClear() Then
            Using dialog As New ConfirmationForm
                dialog.ShowDialog()
            End Using
            Return
        End If
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            item.Clear()
        Next
    End Sub

    Private Sub StartScanLinkClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click while a scan is running acts as stop.
        If (m_scanStarted) Then
            m_scanStarted = False
            UnInit()
            Return
        End If
        m_scanStarted = True
        Me.StartScan()

    End Sub

    Private Sub OnItemCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckScanFinished()
    End Sub

    Private Sub HandleItemChanged(ByVal sender As Object, ByVal e As T)
        m_radar.ChangeState(UpdateClearAllString())
    End Sub

    ''' <summary>
    ''' Returns True while any cleared size exists or any item is scanning; the link is enabled only
    ''' for a positive size. For example, sizes 0 and 0 with one item scanning disable the link but
    ''' return True, so the radar stays active.
    ''' </summary>
    Private Function UpdateClearAllString() As Boolean
        Dim hasClears As Boolean = False
        Dim traceSize As Int32 = 0
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            traceSize += item.SizeOfClearedFiles()
            If item.IsScanInProgress() Then
                hasClears = True
            End If
        Next
        m_clearAllLink.Text = String.Format(ResourceStrings.CleanAllFormat(), CleanAllString, traceSize)

        m_clearAllLink.Enabled = (traceSize > 0)
        If traceSize <= 0 Then
            Return hasClears
        End If

        Return True
    End Function

    Private Function IsAnyItemChecked() As Boolean
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            If item.GetCheckBox().Checked Then Return True
        Next

        Return False
    End Function

    Protected Overridable Sub StartScan()
        ' With nothing checked, the flag is reset and the link keeps its start text.
        If Not IsAnyItemChecked() Then
            m_scanStarted = False
            Return
        End If
        ' The current time is written under each id before that id is notified.
        For Each id As String In Me.GetIdRegKeys()
            SettingsManager.Write(id, Date.Now.ToString)
            ScanNotifier.Notify(id)
        Next

        m_startScanLink.Text = ResourceStrings.StopScanText()
        m_startScanLink.LinkColor = CONSTS.ACTIVE_LINK_COLOR
        m_radar.ChangeState(True)

        ' A True value runs the items here on the calling thread; False moves them to a pool
        ' thread.
        If Me.GetScanInParalel() Then
            Me.RunAsync(Nothing)
        Else
            ThreadPool.QueueUserWorkItem(AddressOf RunAsync)
        End If

    End Sub


    Private Sub RunAsync(ByVal state As Object)
        ' Checkboxes are disabled only on the pool-thread path; Invoke waits until the UI thread
        ' has applied the change.
        If Not GetScanInParalel() Then
            If Me.InvokeRequired Then Me.Invoke(New Action(Of Boolean)(AddressOf SetCheckBoxesEnabled), False) Else SetCheckBoxesEnabled(False)
        End If
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            If item.GetCheckBox().Checked Then
                item.MarkForScan(True)
            End If
        Next
        ' m_scanStarted is checked before each item, so a stop click skips the items not yet
        ' updated.
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            If Not m_scanStarted Then
                Exit For
            End If
            item.UpdateState(Me.GetScanInParalel())
        Next
        If Not GetScanInParalel() Then
            If Me.InvokeRequired Then Me.Invoke(New Action(Of Boolean)(AddressOf SetCheckBoxesEnabled), True) Else SetCheckBoxesEnabled(True)
        End If

        ' RefreshClearAllLink wraps the Boolean function so that it fits MethodInvoker.
        If Me.InvokeRequired Then Me.Invoke(New MethodInvoker(AddressOf RefreshClearAllLink)) Else UpdateClearAllString()

    End Sub

    Private Sub SetCheckBoxesEnabled(ByVal enabled As Boolean)
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            item.GetCheckBox().Enabled = enabled
        Next
    End Sub

    Private Sub RefreshClearAllLink()
        UpdateClearAllString()
    End Sub

    ''' <summary>
    ''' Here we make decision about radar state:
    ''' it becomes free once no item is scanning any more
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckScanFinished()
        ' Runs on every item checked-state change; any item still scanning keeps the panel busy.
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            If item.IsScanInProgress() Then
                Return
            End If
        Next
        m_scanStarted = False
        SetFreeState()
    End Sub

    Private Sub SetFreeState()
        m_radar.ChangeState(False)
        m_startScanLink.Text = ResourceStrings.StartScanText()
        m_startScanLink.LinkColor = CONSTS.LINK_COLOR

        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            item.GetCheckBox().Enabled = True
        Next
    End Sub

    Private Sub UnInit()
        For Each item As CheckBoxItem(Of T) In m_checkBoxes
            item.ClearCheckBox()
        Next
        SetFreeState()
        UpdateClearAllString()
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when InitializeScan never ran, since m_checkBoxes would be Nothing.
        If m_init Then
            UnInit()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Text shown in the 'clean all' link
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overridable ReadOnly Property CleanAllString() As String
        Get
            Return ResourceStrings.CleanAllText()
        End Get
    End Property

    Public Sub Start() Implements IRefreshable.Start
        ' Unlike a link click, calls made during a running scan are ignored and do not stop it.
        If Not m_scanStarted Then
            m_scanStarted = True
            StartScan()
        End If
    End Sub

End Class
End Namespace
