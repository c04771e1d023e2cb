' A base panel that runs a set of cleanup scans, one per checkbox supplied by the derived class,
' with a radar and two links. Initialize must run first: it wires each checkbox's events, gives
' each one a SystemChecks source, and hooks the links. Scans start from the start link or from
' EnsureScanning. Each finished item makes the panel recount freed bytes and update the radar, and
' when no item reports scanning the panel returns to idle. The clear-all link shows the running
' total and is enabled only while that total is above zero.
Namespace App.Scanning
Partial Public MustInherit Class ScanPanel(Of T As {EventArgs, INorlariaStopScanItem})
    Inherits ScanViewBase
    Implements IScanView

    Private _checkBoxes As List(Of ICleanupCheckBox(Of T))
    Private _radar As IRadar
    Private _clearAllLink As LinkLabel
    Private _startScan As LinkLabel

    ''' <summary>
    ''' Toggled by the start link, set by EnsureScanning, and cleared by OnItemChecked once no item
    ''' is scanning.
    ''' </summary>
    Private _isScanning As Boolean = False

    Protected Sub Initialize()
        _checkBoxes = GetCheckBoxes()
        _radar = GetRadar()
        _clearAllLink = GetClearAllLink()
        _startScan = GetStartScan()
        _startScan.LinkColor = NorlariaColorConstants.LinkColor
        _clearAllLink.LinkColor = _startScan.LinkColor
        Dim handler As EventHandler(Of T) = AddressOf OnOneScanStopped

        Dim cpt As Integer = 0
        Dim itemCheckBox As ICleanupCheckBox(Of T)
        For Each itemCheckBox In _checkBoxes
            itemCheckBox.AddOnOneScanStopped(handler)
            itemCheckBox.AddCheckedChanged(AddressOf OnItemChecked_)
            ' Each source name comes from the operation name and the item's zero-based index, so
            ' the third item gets index 2.
            itemCheckBox.GetCheckBox().Source = New SystemChecks(String.Format(ResourceText.CheckSourceFormat(), GetOperationName(), cpt))
            cpt = cpt + 1
        Next
        AddHandler _startScan.Click, AddressOf onStartScanClick
        AddHandler _clearAllLink.Click, AddressOf OnClearAllLink_Click
        ' Dispose stops scans only when this flag is set, so a panel disposed before Initialize
        ' skips StopScan_.
        _isLoaded = True
        CountNumberBytesFreed()
    End Sub

    Private Sub OnClearAllLink_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Until ScanState reports a finished scan, the user gets a modal notice instead of a
        ' clear.
        If Not ScanState.IsScanDone() Then
            Using frmNotScanning As New FormNotScanning

                frmNotScanning.ShowDialog()
            End Using


        Else
            Dim itemCheckBox As ICleanupCheckBox(Of T)
            For Each itemCheckBox In _checkBoxes
                itemCheckBox.ClearAll()
            Next
        End If
    End Sub

    Private Sub onStartScanClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The same link both starts and stops the scan, depending on _isScanning.
        If _isScanning Then
            _isScanning = False
            StopScan_()
        Else
            _isScanning = True
            StartScan()
        End If
    End Sub

    Private Sub OnItemChecked_(ByVal sender As Object, ByVal e As EventArgs)
        OnItemChecked()
    End Sub

    Private Sub OnOneScanStopped(ByVal sender As Object, ByVal e As T)
        ' Rotate gets True while any bytes can be freed or any item is still scanning, and False
        ' otherwise.
        _radar.Rotate(CountNumberBytesFreed())
    End Sub

    Private Function CountNumberBytesFreed() As Boolean
        Dim stillScanning As Boolean = False
        ' Long total, so sums above 2,147,483,647 do not raise OverflowException under default
        ' checked arithmetic.
        Dim total As Long = 0

        For Each _checkBox As ICleanupCheckBox(Of T) In _checkBoxes
            total = total + _checkBox.NumberBytesFreed
            If _checkBox.IsScanning() Then
                stillScanning = True
            End If
        Next
        _clearAllLink.Text = String.Format(ResourceText.ClearAllFormat(), CleanAllString, total)
        ' Example: items reporting 0 and 4096 bytes give a total of 4096 and an enabled link. If
        ' every item reports zero, the link is disabled, and with nothing still scanning the
        ' function returns False.
        _clearAllLink.Enabled = total > 0

        Return (total > 0 OrElse stillScanning)
    End Function

    Private Function isOneChecked() As Boolean
        Dim _checkbox As ICleanupCheckBox(Of T)
        For Each _checkbox In _checkBoxes
            If (CType(_checkbox.GetCheckBox(), CheckBox).Checked) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub StartScan__(ByVal arg As Object)
        Dim _checkbox As ICleanupCheckBox(Of T)
        ' In sequential mode all checkboxes are locked until the loop below ends; in parallel mode
        ' they stay usable.
        If Not GetScanInParalel() Then
            For Each _checkbox In _checkBoxes
                CType(_checkbox.GetCheckBox(), Control).Enabled = False
            Next
        End If

        For Each _checkbox In _checkBoxes
            If CType(_checkbox.GetCheckBox(), CheckBox).Checked Then
                _checkbox.Tick(True)
            End If
        Next

        For Each _checkbox In _checkBoxes
            ' _isScanning is checked before each item, so once it is cleared the remaining items
            ' are not started.
            If Not _isScanning Then
                Exit For
            End If
            _checkbox.StartScan(GetScanInParalel())
        Next
        If Not GetScanInParalel() Then
            For Each _checkbox In _checkBoxes
                CType(_checkbox.GetCheckBox(), Control).Enabled = True
            Next
        End If

        CountNumberBytesFreed()
    End Sub

    Private Sub OnItemChecked()
        Dim _checkbox As ICleanupCheckBox(Of T)
        For Each _checkbox In _checkBoxes
            ' Any item still scanning keeps the panel in the scanning state, so only the last item
            ' to finish reaches OnScanDone.
            If _checkbox.IsScanning() Then
                Return
            End If
        Next
        _isScanning = False
        OnScanDone()
    End Sub

    Private Sub OnScanDone()
        _radar.Rotate(False)
        _startScan.Text = ResourceText.StartScanText()
        _startScan.LinkColor = NorlariaColorConstants.LinkColor
        Dim _checkbox As ICleanupCheckBox(Of T)
        For Each _checkbox In _checkBoxes
            CType(_checkbox.GetCheckBox(), Control).Enabled = True
        Next
    End Sub

    Private Sub StopScan_()
        Dim _checkbox As ICleanupCheckBox(Of T)
        For Each _checkbox In _checkBoxes
            _checkbox.StopScan()
        Next
        ' OnScanDone resets the radar, the link text and the checkboxes, and the recount then
        ' refreshes the clear-all link.
        OnScanDone()
        CountNumberBytesFreed()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If _isLoaded Then
            StopScan_()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Protected _isLoaded As Boolean

    Public Sub EnsureScanning() Implements IScanView.EnsureScanning
        ' Unlike the start link, this never stops a scan that is already running.
        If Not _isScanning Then
            _isScanning = True
            StartScan()
        End If
    End Sub

    ''' <summary>
    ''' Derived panels can override the label used in the clear-all link text.
    ''' </summary>
    Protected Overridable ReadOnly Property CleanAllString() As String
        Get
            Return ResourceText.CleanAllText()
        End Get
    End Property

End Class
End Namespace
