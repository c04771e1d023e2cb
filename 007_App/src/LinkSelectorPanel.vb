''' <summary>
''' An expandable panel that lists ResourceEntry items as stacked link labels and paints each item's
''' icon to the left of its label. The constructor stores the items and sets the title and icon.
''' CreateInternalStructure builds the labels and sizes the panel to fit them, and CorrectLayout
''' repositions them after every resize. Clicking a label, or choosing it through SelectItem or
''' SelectFirstEnabledItem, highlights it with SetFirstAdvancer, stores it in CheckedSubTweak and
''' raises ItemSelected. LinkLabels and SubTweaks are parallel arrays that share indices.
''' </summary>
Public Class LinkSelectorPanel : Inherits ExpandablePanel

    Public Event ItemSelected As EventHandler(Of ItemEventArgs)

    Public Sub New(ByVal ctmName As String, ByVal ctmDesc As String, ByVal ParamArray ctmSubTweaks As ResourceEntry())
        InitializeComponent()

        Me.SubTweaks = ctmSubTweaks

        ' Registered before CreateInternalStructure changes Size, so that resize can also run
        ' CorrectLayout.
        AddHandler Me.Resize, AddressOf ResizeHandler

        SetTitle(ctmName)
        SetIcon(ResourceLoader.b(ctmDesc))
        CreateInternalStructure()
    End Sub

    Protected Sub OnItemSelected(ByVal tweak As ResourceEntry)
        ' The selection is stored before the event is raised, so handlers that call
        ' GetSelectedItem see the new item.
        CheckedSubTweak = tweak
        RaiseEvent ItemSelected(Me, New ItemEventArgs(tweak))
    End Sub

#Region " Common properties and functions "
    Private InitialSubTweak As ResourceEntry
    Private LinkLabels() As LinkLabel
    Private SubTweaks() As ResourceEntry
    Private CheckedSubTweak As ResourceEntry

    Private Sub CreateInternalStructure()
        Dim curLabel As LinkLabel
        Dim PlaceHolder As ResourceEntry
        Dim i As Integer

        _largeIconSize = 32
        _hideIcon = True
        _stopRequested = True

        If SubTweaks.Length > 0 Then InitialSubTweak = SubTweaks(0)

        '	Create link labels for each subtweaks
        LinkLabels = New LinkLabel(SubTweaks.Length - 1) {}

        ' The array's upper bound is Length - 1, so an empty item list gives an empty array; i
        ' keeps each label at its item's index.
        i = 0
        For Each PlaceHolder In SubTweaks
            curLabel = New LinkLabel()
            curLabel.LinkColor = Theme.w
            curLabel.LinkBehavior = LinkBehavior.HoverUnderline
            curLabel.Text = PlaceHolder.Description
            curLabel.Tag = PlaceHolder
            AddHandler curLabel.Click, AddressOf LinkClickHandler
            LinkLabels(i) = curLabel
            Controls.Add(curLabel)
            i += 1
        Next

        ' The first label is highlighted at start, but no ItemSelected event is raised.
        If LinkLabels.Length > 0 Then SetFirstAdvancer(LinkLabels(0))

        ' The header plus a 16-pixel gap plus one first-label height per item. For example, a
        ' 20-pixel header and three 17-pixel labels give 20 + 16 + 51 = 87.
        Dim nHeight As Integer = _headerLabel.Height + 16
        If LinkLabels.Length > 0 Then nHeight += LinkLabels.Length * LinkLabels(0).Height
        Size = New Size(Size.Width, nHeight)
        CorrectLayout()
    End Sub

    Private Sub ResizeHandler(ByVal sender As Object, ByVal e As EventArgs)
        CorrectLayout()
    End Sub

#End Region

    Public Sub SetItemsActive(ByVal isOn As Boolean)
        Dim i As Integer = 0

        While i < LinkLabels.Length
            ' Only visible items get the new IsEnabled value. Any visible item also resets
            ' CheckedSubTweak to the first item.
            If SubTweaks(i).IsVisible Then
                SubTweaks(i).IsEnabled = isOn

                CheckedSubTweak = SubTweaks(0)
            End If

            i += 1
        End While
    End Sub

    Private Sub LinkClickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim curLabel As LinkLabel = CType(sender, LinkLabel)
        Dim ownerTweak As ResourceEntry = TryCast(curLabel.Tag, ResourceEntry)

        ' A tag that is not a ResourceEntry is cast to MethodInvoker and invoked, with no change
        ' to the highlight or the selection.
        If ownerTweak Is Nothing Then
            Dim tw As MethodInvoker = CType(curLabel.Tag, MethodInvoker)
            tw.Invoke()
            Return
        End If

        SetFirstAdvancer(curLabel)
        ' Copies the entry's IsEnabled value to its Result before selection handlers run.
        ownerTweak.Result.Enabled = ownerTweak.IsEnabled
        OnItemSelected(ownerTweak)
    End Sub

    Public Sub SelectFirstEnabledItem()
        Dim LowestLabel As LinkLabel = Nothing
        Dim PlaceHolder As LinkLabel

        ' Picks the first enabled label in array order; if none is enabled, no highlight changes
        ' and no event is raised.
        For Each PlaceHolder In LinkLabels
            If PlaceHolder.Enabled Then
                LowestLabel = PlaceHolder
                Exit For
            End If
        Next
        If LowestLabel Is Nothing Then Return
        SetFirstAdvancer(LowestLabel)
        Dim ownerTweak As ResourceEntry = CType(LowestLabel.Tag, ResourceEntry)
        OnItemSelected(ownerTweak)
    End Sub

    Public Sub SelectItem(ByVal item As ResourceEntry)
        If IsExpanded() Then Collapse()

        For Each curLabel As LinkLabel In LinkLabels
            ' Matches by reference, so each label tagged with this exact object is clicked, and an
            ' equal but distinct entry matches nothing.
            If curLabel.Tag Is item Then
                LinkClickHandler(curLabel, EventArgs.Empty)
            End If
        Next
    End Sub

    Private Sub SetFirstAdvancer(ByVal sender As LinkLabel)
        Dim i As Integer = 0
        Dim curLabel As LinkLabel

        ' Gives Theme.x and a permanent underline only to the sender and resets every other label;
        ' a sender that is not in the array leaves all labels reset.
        While i < LinkLabels.Length
            curLabel = LinkLabels(i)

            If Not curLabel Is sender Then
                curLabel.LinkColor = Theme.w
                curLabel.LinkBehavior = LinkBehavior.HoverUnderline
            Else
                curLabel.LinkColor = Theme.x
                curLabel.LinkBehavior = LinkBehavior.AlwaysUnderline
            End If

            i += 1
        End While
    End Sub

    Public Function GetItems() As ResourceEntry()
        Return SubTweaks
    End Function

    Public Function GetSelectedItem() As ResourceEntry
        ' With nothing selected yet, the first item is reported.
        If CheckedSubTweak Is Nothing Then Return Me.GetItems()(0)
        Return CheckedSubTweak
    End Function

    Public Sub SetSelectedItem(ByVal value As ResourceEntry)
        ' Stores the item without changing the highlight or raising ItemSelected.
        CheckedSubTweak = value
    End Sub

#Region " Graphical Code "
    Private Sub LinkSelectorPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim i As Integer = 0
        While i < SubTweaks.Length
            ' If the icon is not null, we draw it
            If Not SubTweaks(i).Icon Is Nothing Then
                ' Draws at x = 12, two pixels above the label's top, using positions set by
                ' CorrectLayout.
                Dim pos As New Point(12, LinkLabels(i).Location.Y - 2)
                e.Graphics.DrawImage(SubTweaks(i).Icon, pos)
            End If
            i += 1
        End While
    End Sub

    Private Sub CorrectLayout()
        ' Labels start below the header with the same 16-pixel gap used for the height in
        ' CreateInternalStructure.
        Dim CurrentMargin As Point = New Point(14, _headerLabel.Height + 16)
        Dim i As Integer = 0
        Dim maxWidth As Integer

        For Each CurrentItem As LinkLabel In LinkLabels
            maxWidth = 16
            ' A label is indented past its item's icon width, or 16 without an icon. With a
            ' 24-pixel icon x is 14 + 24 = 38, and without one it is 30.
            If SubTweaks(i).Icon Is Nothing = False Then maxWidth = SubTweaks(i).Icon.Size.Width

            CurrentItem.Location = New Point(CurrentMargin.X + maxWidth, CurrentMargin.Y)
            ' The next label starts directly below this one.
            CurrentMargin = New Point(CurrentMargin.X, CurrentMargin.Y + CurrentItem.Size.Height)
            CurrentItem.Size = New Size(Me.Width - 2, CurrentItem.Size.Height)
            CurrentItem.FlatStyle = FlatStyle.Flat

            i += 1
        Next
    End Sub

#End Region

End Class
