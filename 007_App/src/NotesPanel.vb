''' <summary>
''' Shows one AlertEntry at a time from a list the user can step through, with a header, body text,
''' an optional link, and previous, next and menu buttons. EnqueueItem queues entries under a lock,
''' and UpdateMessages, run on the UI thread through Invoke, moves them into elementsShow and calls
''' arrangeCollection. arrangeCollection rebuilds the visible set from elementsShow, hiddenElements
''' and the dismissed keys in removedItems, then fills the labels for currentElement. SaveNotes and
''' LoadNotes store removedItems as plain lines. ShowInOverlay moves the panel into a
''' SlidePopupForm, and AnimateOverlayMove returns it to its old parent; while that form exists,
''' ExpandedChanged slides it in or out.
''' </summary>
Public Class NotesPanel

#Region "Events"
    ''' <summary>
    ''' Raised only by SetExpanded2, and only when the flag really changes; the constructor
    ''' subscribes this panel's own slide handler.
    ''' </summary>
    Public Event ExpandedChanged As EventHandler
    ''' <summary>
    ''' Raised from a link click just before the current entry's f delegate is invoked, and only
    ''' while the overlay form exists.
    ''' </summary>
    Public Event ActionRequested As EventHandler
#End Region

#Region "Private fields"
    ''' <summary>
    ''' Entries that can be shown and stepped through; they are sorted with ItemComparer whenever
    ''' arrangeCollection gets True.
    ''' </summary>
    Private elementsShow As List(Of AlertEntry)
    ''' <summary>
    ''' Shown entries set aside because their a value is in removedItems and their g flag is set;
    ''' restoreElements rebuilds this list on every arrange.
    ''' </summary>
    Private hiddenElements As List(Of AlertEntry)
    ''' <summary>
    ''' Dismissed a values; these are what SaveNotes writes and LoadNotes appends to, and they may
    ''' repeat.
    ''' </summary>
    Private removedItems As List(Of String)
    ''' <summary>
    ''' The entry on display; stays Nothing while elementsShow is empty.
    ''' </summary>
    Private currentElement As AlertEntry
    ''' <summary>
    ''' Waiting queue filled by EnqueueItem from any thread and drained on the UI thread by
    ''' UpdateMessages; it is also the lock object for that hand-off.
    ''' </summary>
    Private elements As List(Of AlertEntry)
    ''' <summary>
    ''' Parent saved by ShowInOverlay so AnimateOverlayMove can put the panel back.
    ''' </summary>
    Private par As Control
    Private oldLocation As Point
    ''' <summary>
    ''' Sum of Location values up the parent chain, used as the target point for the overlay slide.
    ''' </summary>
    Private absLocation As Point
    ''' <summary>
    ''' Overlay form; DockEnabled is True exactly while this is set.
    ''' </summary>
    Private tempForm As SlidePopupForm
    Private expanded2 As Boolean
    ''' <summary>
    ''' When True, arrangeCollection calls Expand on an empty list and Collapse on a non-empty one.
    ''' </summary>
    Private autoExpand As Boolean = True
#End Region

    Public Sub New()
        Dim fullImage As Image
        Dim buttonBack As Image
        Dim gr As Graphics
        Dim srcRect As Rectangle
        Dim destRect As Rectangle

        InitializeComponent()

        If Not Me.DesignMode Then Me.SetSizeLocked(True)
        Me.BackColor = Theme.ad
        Me.ForeColor = Theme.y
        _headerLabel.ForeColor = Theme.y
        _largeIconSize = 32
        _hideIcon = True
        SetIcon(ResourceLoader.b(""))
        SetTitle("")
        _headerLabel.Image = ResourceLoader.t()

        fullImage = _headerLabel.Image
        buttonBack = New Bitmap(18, 18)
        gr = Graphics.FromImage(buttonBack)
        ' Copies the 18 by 18 bottom-right corner of the header image, so the small buttons share
        ' the header's background there.
        srcRect = New Rectangle(fullImage.Width - 18, fullImage.Height - 18, 18, 18)
        destRect = New Rectangle(0, 0, 18, 18)
        gr.DrawImage(fullImage, destRect, srcRect, GraphicsUnit.Pixel)
        gr.Dispose()

        lblMinimize.BackgroundImage = buttonBack
        lblMinimize.Image = ResourceLoader.g()
        AddHandler lblMinimize.MouseEnter, AddressOf lblMinimize_MouseEnter
        AddHandler lblMinimize.MouseLeave, AddressOf lblMinimize_MouseLeave
        tbClose.BackgroundImage = buttonBack
        tbClose.Image = ResourceLoader.f()
        AddHandler tbClose.MouseEnter, AddressOf tbClose_MouseEnter
        AddHandler tbClose.MouseLeave, AddressOf tbClose_MouseLeave
        lblClose.BackgroundImage = buttonBack
        lblClose.Image = ResourceLoader.e()
        AddHandler lblClose.MouseEnter, AddressOf lblClose_MouseEnter
        AddHandler lblClose.MouseLeave, AddressOf lblClose_MouseLeave
        lblMenu.BackgroundImage = buttonBack
        ' The menu label only forwards mouse-down to the header handler; it gets no hover image
        ' swap.
        AddHandler lblMenu.MouseDown, AddressOf Me.OnHeaderMouseDown

        elementsShow = New List(Of AlertEntry)
        hiddenElements = New List(Of AlertEntry)
        removedItems = New List(Of String)
        lblLink.LinkColor = Theme.w
        _headerLabel.Cursor = Cursors.Default
        elements = New List(Of AlertEntry)
        ' Entries enqueued before the window handle exists are processed once it is created.
        AddHandler Me.HandleCreated, AddressOf NotesPanel_HandleCreated
        ClearLabels()
        ' Wired last, after the lists exist, so the slide logic only runs on later flag changes.
        AddHandler Me.ExpandedChanged, AddressOf NotesPanel_ExpandedChanged
    End Sub

    Private Sub NotesPanel_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
        ' Drains whatever EnqueueItem queued while no handle existed.
        Me.Invoke(New EventCallback(AddressOf UpdateMessages))
    End Sub

#Region "Public functions"

    ''' <summary>
    ''' Adds a new message to the list.
    ''' </summary>
    ''' <param name="yeni"></param>
    ''' <remarks></remarks>
    Public Sub EnqueueItem(ByVal yeni As AlertEntry)
        SyncLock Me.elements
            Me.elements.Add(yeni)
        End SyncLock
        ' Without a handle Invoke cannot marshal; the entry waits in elements until HandleCreated
        ' runs UpdateMessages.
        If Not Me.IsHandleCreated Then Return
        ' Invoke blocks the caller until the UI thread has processed the queue.
        Me.Invoke(New EventCallback(AddressOf UpdateMessages))
    End Sub

#End Region

#Region "Private functions"

    Private Sub UpdateMessages()
        Try
            ' Processes the queue in arrival order; lock order is elements, then elementsShow, the
            ' same as in EnqueueItem's single lock.
            While elements.Count > 0
                SyncLock Me.elements
                    Dim CE As AlertEntry = elements(0)

                    ' An entry replaces any shown or hidden entry with the same a value; no
                    ' rearrange here because one follows right after the Add.
                    RemoveMatching(CE.a, False)

                    ' Add element to collection
                    SyncLock Me.elementsShow
                        Me.elementsShow.Add(CE)
                        ' Each arrival re-sorts and resets the display to the first entry.
                        arrangeCollection(True)
                    End SyncLock

                    ' Remove from waiting list
                    elements.RemoveAt(0)
                End SyncLock
            End While
        Catch ex As Exception
            ' On an exception the loop stops; the failing entry stays at index 0 and is retried on
            ' the next UpdateMessages call.
            ErrorLogger.a(ex)
        End Try
    End Sub

#End Region

#Region "Public functions"

    Public Sub RemoveItem(ByVal messageBody As String)
        RemoveMatching(messageBody, True)
    End Sub

    ''' <summary>
    ''' Removes every entry whose a equals messageBody from both lists; the lock is re-entrant, so
    ''' UpdateMessages can call this while already holding it.
    ''' </summary>
    Public Sub RemoveMatching(ByVal messageBody As String, ByVal recordEvent As Boolean)
        SyncLock Me.elementsShow
            Dim i As Integer = 0
            ' The index advances only when nothing was removed, so neighbouring matches are not
            ' skipped: removing x from [x, x, y] removes at index 0 twice, then steps past y.
            While i < Me.elementsShow.Count
                If Me.elementsShow(i).a = messageBody Then
                    Me.elementsShow.RemoveAt(i)
                Else
                    i += 1
                End If
            End While

            i = 0
            While i < Me.hiddenElements.Count
                If Me.hiddenElements(i).a = messageBody Then
                    Me.hiddenElements.RemoveAt(i)
                Else
                    i += 1
                End If
            End While

            ' Reorder the list
            If recordEvent Then
                ' With False the caller has to arrange the list itself, as UpdateMessages does.
                Me.arrangeCollection(True)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Saves the existing list to a specified file.
    ''' </summary>
    ''' <param name="filename">Filename to save object.</param>
    ''' <remarks></remarks>
    Public Sub SaveNotes(ByVal filename As String)
        Try
            SyncLock Me.elementsShow
                ' False overwrites the file; each dismissed key goes on its own line.
                Using fw As New IO.StreamWriter(filename, False)
                    For Each stn As String In removedItems
                        fw.WriteLine(stn)
                    Next
                End Using
            End SyncLock
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads and adds the existing list from a specified file.
    ''' </summary>
    ''' <param name="filename">Filename to read object.</param>
    ''' <remarks></remarks>
    Public Sub LoadNotes(ByVal filename As String)
        Try
            SyncLock Me.elementsShow
                Using fr As New IO.StreamReader(filename)
                    Dim tmp As String

                    tmp = fr.ReadLine
                    ' Reading stops at end of file or at the first blank or whitespace-only line,
                    ' so later lines are ignored.
                    While Not tmp Is Nothing AndAlso tmp.Trim.Length > 0
                        ' Keys are appended to the existing list, not replacing it, and nothing is
                        ' rearranged; the next arrangeCollection applies them.
                        removedItems.Add(tmp)
                        tmp = fr.ReadLine
                    End While
                End Using
            End SyncLock
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Public Sub AddNote(ByVal line As String)
        SyncLock Me.elementsShow
            Me.removedItems.Add(line)
            ' Clearing the current entry makes arrangeCollection pick the first one, because
            ' Contains(Nothing) is False.
            Me.currentElement = Nothing
        End SyncLock

        arrangeCollection(True)
    End Sub

    Public Overrides Sub Expand()

    End Sub

    Public Overrides Sub Collapse()

    End Sub

#End Region

    ''' <summary>
    ''' recordEvent True sorts the list and jumps to the first entry; False keeps the entry chosen
    ''' by the previous or next buttons.
    ''' </summary>
    Private Sub arrangeCollection(ByVal recordEvent As Boolean)
        ' Rebuilding on every call means a changed removedItems or an entry whose h time has
        ' passed takes effect at the next arrange.
        If elementsShow.Count > 0 OrElse hiddenElements.Count > 0 Then
            restoreElements()
        End If

        If recordEvent Then
            elementsShow.Sort(New ItemComparer())
        End If

        ' Empty list: labels cleared and the flag reset to False, which may raise ExpandedChanged.
        If elementsShow.Count <= 0 Then
            currentElement = Nothing
            ClearLabels()
            If Not IsExpanded() AndAlso autoExpand Then
                Expand()
            End If
            SetExpanded2(False)
        Else
            ' Keeps the selection if it survived the rebuild, otherwise falls back to the first
            ' entry.
            If Not elementsShow.Contains(currentElement) Then
                currentElement = elementsShow(0)
            End If
            If recordEvent Then
                currentElement = elementsShow(0)
            End If
            _headerLabel.Text = currentElement.c
            txtText.Text = currentElement.d
            ' The link text e is shown only when the f delegate is set; a click on an empty-text
            ' link would dismiss instead.
            If currentElement.f Is Nothing Then
                lblLink.Text = ""
            Else
                lblLink.Text = currentElement.e
            End If
            lblLink.Visible = True
            ' Mono moves no hidden anchored child with its panel: once shown, the link takes its designed place on the bottom edge.
            lblLink.SetBounds(lblLink.Left, ClientSize.Height - lblLink.Height, ClientSize.Width - 2 * lblLink.Left, lblLink.Height)
            ' Example with three entries and current at index 2: previous is shown, next is
            ' hidden, so the press handlers never step out of range.
            SetPreviousVisible(elementsShow.IndexOf(currentElement) <> 0)
            SetNextVisible(elementsShow.IndexOf(currentElement) <> elementsShow.Count - 1)
            ' The menu appears when the current entry can be dismissed (g) or when there is
            ' something to restore.
            SetMenuVisible(currentElement.g OrElse hiddenElements.Count > 0)
            If IsExpanded() AndAlso autoExpand Then
                Collapse()
            End If
            UpdateExpanded2()
        End If

        txtText.ForeColor = GetTextColor()
    End Sub

    ''' <summary>
    ''' Sets the flag True if any shown entry has g set, False otherwise; the current entry does not
    ''' matter.
    ''' </summary>
    Private Sub UpdateExpanded2()
        For Each item As AlertEntry In elementsShow
            If item.g Then
                SetExpanded2(True)
                Return
            End If
        Next
        SetExpanded2(False)
    End Sub

    Public Function IsExpanded2() As Boolean
        Return Me.expanded2
    End Function

    Public Sub SetExpanded2(ByVal value As Boolean)
        ' Guard keeps ExpandedChanged, and with it the overlay slide, from firing on repeated
        ' equal values.
        If Me.expanded2 = value Then Return
        Me.expanded2 = value
        RaiseEvent ExpandedChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Maps the current entry's b severity to a colour; Nothing and the b and c cases use Theme.y,
    ''' the d, e and unlisted values use dark red.
    ''' </summary>
    Private Function GetTextColor() As Color
        Dim ret As Color
        If currentElement IsNot Nothing Then
            Select Case currentElement.b
                Case AlertSeverity.a
                    ret = Color.DarkBlue
                Case AlertSeverity.b
                    ret = Theme.y
                Case AlertSeverity.c
                    ret = Theme.y
                Case AlertSeverity.d
                    ret = Color.DarkRed
                Case AlertSeverity.e
                    ret = Color.DarkRed
                Case Else
                    ret = Color.DarkRed
            End Select
        Else
            ret = Theme.y
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Order matters: hidden entries are merged back first, so passed h times and keys that were
    ''' restored are checked against all entries.
    ''' </summary>
    Private Sub restoreElements()
        For Each item As AlertEntry In hiddenElements
            elementsShow.Add(item)
        Next
        hiddenElements.Clear()

        Dim i As Integer = 0
        While i < elementsShow.Count
            ' Entries whose h is earlier than now are dropped from both lists for good.
            If elementsShow(i).h < DateTime.Now Then
                elementsShow.RemoveAt(i)
            Else
                i += 1
            End If
        End While

        For Each item As AlertEntry In elementsShow
            ' Only entries with g set are hidden; a dismissed key on an entry without g is still
            ' shown.
            If removedItems.Contains(item.a) AndAlso item.g Then
                hiddenElements.Add(item)
            End If
        Next

        ' Removed in a second loop because a list cannot change while For Each walks it.
        For Each item As AlertEntry In hiddenElements
            elementsShow.Remove(item)
        Next
    End Sub

    ''' <summary>
    ''' Resets the display for an empty list; the menu stays reachable when hidden entries can still
    ''' be restored.
    ''' </summary>
    Private Sub ClearLabels()
        _headerLabel.Text = ""
        If hiddenElements.Count <> 0 Then
            txtText.Text = ""
        Else
            txtText.Text = ""
        End If
        lblLink.Text = Nothing
        lblLink.Visible = False
        lblMenu.Visible = False
        SetNextVisible(False)
        SetPreviousVisible(False)
        SetMenuVisible(hiddenElements.Count > 0)
    End Sub

    Private Sub lblClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        lblClose.Image = ResourceLoader.e()
    End Sub

    Private Sub lblClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        lblClose.Image = ResourceLoader.b()
    End Sub

    Private Sub tbClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        tbClose.Image = ResourceLoader.f()
    End Sub

    Private Sub tbClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        tbClose.Image = ResourceLoader.c()
    End Sub

    Private Sub lblMinimize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        lblMinimize.Image = ResourceLoader.g()
    End Sub

    Private Sub lblMinimize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        lblMinimize.Image = ResourceLoader.d()
    End Sub

    Protected Overrides Sub OnHeaderMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Protected Overrides Sub OnHeaderMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The tb-close control acts as the next button, as tbClosePressed shows.
    ''' </summary>
    Public Sub SetNextVisible(ByVal value As Boolean)
        Me.tbClose.Visible = value
    End Sub

    Public Sub SetPreviousVisible(ByVal value As Boolean)
        Me.lblMinimize.Visible = value
    End Sub

    Public Sub SetMenuVisible(ByVal value As Boolean)
        Me.lblClose.Visible = value
    End Sub

    ''' <summary>
    ''' Without an f delegate a link click dismisses the current entry; with one, an overlay
    ''' listener is told before the delegate runs.
    ''' </summary>
    Private Sub Select_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            If Me.currentElement Is Nothing Then Return
            If Me.currentElement.f Is Nothing Then
                closeClicked(Me, EventArgs.Empty)
            Else
                If DockEnabled() Then
                    RaiseEvent ActionRequested(Me, EventArgs.Empty)
                End If
                currentElement.f.Invoke()
            End If
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one entry; only reachable when the previous button is visible, so the index is at
    ''' least 1.
    ''' </summary>
    Private Sub lblMinimizePressed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.currentElement = elementsShow(elementsShow.IndexOf(currentElement) - 1)
        arrangeCollection(False)
    End Sub

    Private Sub tbClosePressed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.currentElement = elementsShow(elementsShow.IndexOf(currentElement) + 1)
        arrangeCollection(False)
    End Sub

    ''' <summary>
    ''' Builds a two-item menu each time: dismiss, enabled only for a current entry with g set, and
    ''' restore all, enabled when anything was dismissed.
    ''' </summary>
    Private Sub lblClosePressed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim i1 As New MenuItem("", New EventHandler(AddressOf closeClicked))
        i1.Enabled = Me.currentElement IsNot Nothing AndAlso Me.currentElement.g

        Dim i2 As New MenuItem("", New EventHandler(AddressOf restoreClicked))
        i2.Enabled = removedItems.Count > 0

        Dim cm As New ContextMenu(New MenuItem() {i1, i2})
        ' Opens just below the menu button.
        cm.Show(Me.lblClose, New Point(0, Me.lblClose.Height))
    End Sub

    ''' <summary>
    ''' Needs a current entry; both callers check for one first.
    ''' </summary>
    Private Sub closeClicked(ByVal obj As Object, ByVal e As EventArgs)
        Me.AddNote(Me.currentElement.a)
    End Sub

    ''' <summary>
    ''' Forgets every dismissal, so the sorted arrange brings hidden entries back.
    ''' </summary>
    Private Sub restoreClicked(ByVal obj As Object, ByVal e As EventArgs)
        Me.removedItems.Clear()
        Me.arrangeCollection(True)
    End Sub

    Private Sub NotesPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.arrangeCollection(False)
    End Sub

    Private Sub TextPaint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If Me.IsExpanded() Then Return
        If Me._fullImage Is Nothing Then Return
        ' Offsets the panel image by the text box's position plus one pixel, so the box shows the
        ' part of the image behind it.
        e.Graphics.DrawImage(Me._fullImage, -Me.txtText.Location.X - 1, -Me.txtText.Location.Y - 1)
    End Sub

    ''' <summary>
    ''' Moves the panel into a new, not yet shown SlidePopupForm at (0, 0); this must run before
    ''' CloseOverlay, AnimateOverlayMove or a flag change that slides.
    ''' </summary>
    Public Sub ShowInOverlay()
        Me.par = Me.Parent
        Me.absLocation = New Point(0, 0)
        Dim act As Control = Me
        ' The sum includes the top-level form's Location: panel at (10, 20) inside a container at
        ' (5, 5) on a form at (100, 200) gives (115, 225).
        While Not act Is Nothing
            Me.absLocation = New Point(Me.absLocation.X + act.Location.X, Me.absLocation.Y + act.Location.Y)
            act = act.Parent
        End While

        Me.oldLocation = Me.Location
        Me.Parent.Controls.Remove(Me)
        Me.Location = New Point(0, 0)
        tempForm = New SlidePopupForm
        tempForm.Size = Me.Size
        tempForm.Controls.Add(Me)
    End Sub

    ''' <summary>
    ''' Slides in only while the flag is True; tempForm must be set.
    ''' </summary>
    Public Sub CloseOverlay()
        If Me.IsExpanded2() Then
            tempForm.SlideIn()
        End If
    End Sub

    ''' <summary>
    ''' Slides a visible overlay back toward absLocation, then returns the panel to its saved parent
    ''' and position and drops the form.
    ''' </summary>
    Public Sub AnimateOverlayMove()
        Dim stX, stY, times, i As Integer
        If Me.tempForm Is Nothing Then Return
        If Me.tempForm.Visible Then
            stX = tempForm.Location.X - Me.absLocation.X
            stY = tempForm.Location.Y - Me.absLocation.Y
            times = 20
            i = 0
            ' Nineteen steps of one twentieth of the offset with integer division: an offset of
            ' 200 moves 10 per step and stops 10 short.
            While i < times - 1
                tempForm.Location = New System.Drawing.Point(tempForm.Location.X - stX \ times, tempForm.Location.Y - stY \ times)
                Application.DoEvents()
                System.Threading.Thread.Sleep(10)
                i += 1
            End While
        End If

        ' Runs even when the form was hidden, so the panel always goes back to its parent here.
        Me.tempForm.Controls.Remove(Me)
        Me.Location = Me.oldLocation
        Me.par.Controls.Add(Me)
        Me.tempForm.Close()
        Me.tempForm = Nothing
    End Sub

    ''' <summary>
    ''' Does nothing unless the overlay exists; False slides out, True slides in.
    ''' </summary>
    Private Sub NotesPanel_ExpandedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not Me.DockEnabled Then Return

        If Not Me.IsExpanded2() Then
            Me.tempForm.SlideOut()
        Else
            Me.tempForm.SlideIn()
        End If
    End Sub

    Private Function DockEnabled() As Boolean
        Dim ret As Boolean
        ret = Not Me.tempForm Is Nothing
        Return ret
    End Function

End Class
