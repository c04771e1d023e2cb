' Walks a set of check items that each scan one source, then lets the user clean what they found
' through a run button, a progress radar and a clean-all link. WireUpControls must run first: it
' takes the controls from the subclass getters and hooks each item's start and finish events back
' into this class. Starting a scan queues the job keys and starts the radar and every item. Each
' finish event calls CheckAllFinished, which resets the UI only once no item is still in progress.
' IsNowHoldFinish, set through StartRun, makes the end of a scan clean the selection.
Imports Common
Imports Forms
Imports Jobs

Namespace ListViews
    Partial Public MustInherit Class ScanPanel(Of T As {System.EventArgs, ICheckItemArgs})
        Inherits BaseShowControl
        Implements ICheckItemSource
        ''' <summary>
        ''' The four controls are assigned before any handler is attached, because the closing
        ''' CleanAllLinkUpdate writes to CleanAllLink and walks SourcesList.
        ''' </summary>
        Protected Sub WireUpControls()
            Dim ar As System.EventHandler(Of T)
            Dim idx As Integer
            Me.SourcesList = GetCheckBoxes()
            Me.RadarsList = GetRadar()
            Me.CleanAllLink = GetClearAllLink()
            Me.BtnRunCleaning = GetStartScan()
            ar = AddressOf RadarCleanedStart
            idx = 0
            For Each _SourceItem As CheckItem(Of T) In Me.SourcesList
                _SourceItem.AddCleanStartHandler(ar)
                _SourceItem.AddCleanFinishedHandler(AddressOf SourceItemFinished)
                ' Each item gets an option named from the operation name and its zero-based
                ' position, so three items receive indexes 0, 1 and 2.
                _SourceItem.GetData().SetItem(New BooleanOption(String.Format(ResourceText.RunControlFormat, Me.GetOperationName(), idx)))
                idx += 1
            Next
            AddHandler Me.BtnRunCleaning.Click, AddressOf BtnRunCleaning_Click
            AddHandler Me.CleanAllLink.Click, AddressOf CleanAllLink_Click
            ' Dispose stops a running clean only once this flag is set, so a panel disposed before
            ' wiring never reaches the controls.
            Me.InitializedTrace = True
            Me.CleanAllLinkUpdate()
        End Sub
        Private Sub CleanAllLink_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.CleanSelectedAll()
        End Sub

        Private Sub CleanSelectedAll()
            For Each Source As CheckItem(Of T) In Me.SourcesList
                Source.CleanSelected()
            Next
        End Sub
        ''' <summary>
        ''' Toggles between starting and stopping. The flag is set after the action, so it reflects
        ''' the state just entered; a start with nothing ticked starts nothing and leaves it false.
        ''' </summary>
        Private Sub BtnRunCleaning_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            If Me.IsNowClearing Then
                Me.StopCleaningProcess()
            Else
                Me.StartScan()
            End If
            Me.IsNowClearing = Not Me.IsNowClearing AndAlso Me.IsAnyItemChecked()
        End Sub
        ''' <summary>
        ''' Each time an item starts, the radar keeps running while anything is found or still in
        ''' progress.
        ''' </summary>
        Private Sub RadarCleanedStart(ByVal sender As Object, ByVal e As T)
            RadarsList.RunCleaning(Me.CleanAllLinkUpdate())
        End Sub
        ''' <summary>
        ''' Sums the delete counts of all items to label and enable the link; counts 3, 0 and 2 show
        ''' 5 and enable it, while all zeros disable it. The result is also true while any item is
        ''' in progress, even with a sum of zero.
        ''' </summary>
        Private Function CleanAllLinkUpdate() As Boolean
            Dim res As Boolean = False
            Dim sumVal As Integer = 0
            For Each Source As CheckItem(Of T) In Me.SourcesList
                sumVal += Source.GetDeleteCount()
                If Source.IsInProgress() Then
                    res = True
                End If
            Next
            Me.CleanAllLink.Text = String.Format(ResourceText.CleanItemsFormat, Me.CleanAllString, sumVal)
            Me.CleanAllLink.Enabled = sumVal > 0
            Return (sumVal > 0) OrElse res
        End Function
        Private Function IsAnyItemChecked() As Boolean
            For Each Source As CheckItem(Of T) In Me.SourcesList
                If Source.GetData().Checked Then
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>
        ''' With nothing ticked, this only shows a message. Otherwise the current time is written
        ''' under each key from GetIdRegKeys and the key is queued as a job before the radar and the
        ''' items start.
        ''' </summary>
        Protected Overridable Sub StartScan()
            If Me.IsAnyItemChecked() Then
                For Each strKey As String In Me.GetIdRegKeys()
                    Messages.WriteValue(strKey, System.DateTime.Now.ToString)
                    JobQueue.Enqueue(strKey)
                Next
                Me.BtnRunCleaning.Text = ResourceText.ScanStartCaption
                Me.RadarsList.RunCleaning(True)
                For Each Source As CheckItem(Of T) In Me.SourcesList
                    Source.RunCleaning()
                Next
                Me.CleanAllLinkUpdate()
            Else
                ErrorReporter.ShowMessage(ResourceText.NothingSelectedCaption, ResourceText.NothingSelectedText)
            End If
        End Sub
        Private Sub CleanControlAllFinished(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.CheckAllFinished()
        End Sub
        ''' <summary>
        ''' Runs after every item finishes; the early return means only the last item to finish
        ''' clears the flag and resets the UI.
        ''' </summary>
        Private Sub CheckAllFinished()
            For Each Source As CheckItem(Of T) In Me.SourcesList
                If Source.IsInProgress() Then
                    Return
                End If
            Next
            Me.IsNowClearing = False
            Me.CleanSelectedAllFinished()
            ' When StartRun asked to hold the finish, the found items are cleaned as soon as the
            ' scan ends.
            If Me.IsNowHoldFinish Then
                Me.CleanSelectedAll()
            End If
        End Sub
        Private Sub CleanSelectedAllFinished()
            Me.RadarsList.RunCleaning(False)
            Me.BtnRunCleaning.Text = ResourceText.CleanSelectedCaption
            For Each Source As CheckItem(Of T) In Me.SourcesList
                CType(Source.GetData(), System.Windows.Forms.Control).Enabled = True
            Next
        End Sub
        ''' <summary>
        ''' Leaves IsNowClearing to the caller; the button handler recomputes it afterwards.
        ''' </summary>
        Private Sub StopCleaningProcess()
            For Each Source As CheckItem(Of T) In Me.SourcesList
                Source.CancelClear()
            Next
            CleanSelectedAllFinished()
            Me.CleanAllLinkUpdate()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Me.InitializedTrace AndAlso Me.IsNowClearing Then
                StopCleaningProcess()
            End If
            MyBase.Dispose(disposing)
        End Sub
        Protected Overridable ReadOnly Property CleanAllString() As String
            Get
                Return ResourceText.CleanAllButtonCaption
            End Get
        End Property
        ''' <summary>
        ''' A scan starts only when none is running. The finish flag is stored even when a scan is
        ''' already running, so a later call can change what happens when that scan ends.
        ''' </summary>
        Public Sub StartRun(ByVal finish As Boolean) Implements ICheckItemSource.StartRun
            'Запускаем просмотр
            If Me.IsNowClearing = False Then
                Me.StartScan()
                Me.IsNowClearing = Me.IsAnyItemChecked()
            End If
            Me.IsNowHoldFinish = finish
        End Sub
        Private Sub SourceItemFinished(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.CheckAllFinished()
        End Sub
    End Class
End Namespace
