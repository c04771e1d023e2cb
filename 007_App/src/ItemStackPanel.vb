' Stacks a title bar and a list of ExpandablePanel items vertically, each item placed 2 pixels
' below the one above it. AddItems replaces the list, lays the items out, adds them as child
' controls and subscribes to their open, completed and border events. Those handlers update the
' dirty flag, raise ItemSelected and shift the items below a changed one so the stack stays
' contiguous. The active flag collapses or expands every item, and MeasureContentHeight sets that
' flag by comparing the summed saved heights with the control's height. Paint draws a watermark in
' the bottom-right corner when it is enabled.
Partial Public Class ItemStackPanel

#Region " ATTRIBUTES "

    ''' <summary>
    ''' Nothing until AddItems runs, and MeasureContentHeight, GetItems and the item handlers need
    ''' it set.
    ''' </summary>
    Private _items As List(Of ExpandablePanel)
    ''' <summary>
    ''' Changed only through SetActive, which ignores calls that would not change it.
    ''' </summary>
    Private _active As Boolean
    Private _autoLayout As Boolean
    ''' <summary>
    ''' Set true when an item opens or shows its border, and false when an item completes or hides
    ''' its border.
    ''' </summary>
    Private _dirty As Boolean
    ''' <summary>
    ''' Loaded on the first paint and reused afterwards.
    ''' </summary>
    Private _watermark As Image

    ''' <summary>
    ''' When false, Paint returns before drawing anything.
    ''' </summary>
    Public _showWatermark As Boolean = True


#End Region


#Region " EVENTS "

    ''' <summary>
    ''' The completed item is both the sender and the control in the event args.
    ''' </summary>
    Public Event ItemSelected As EventHandler(Of ControlEventArgs)


#End Region


#Region " INITIALIZALIZATION "

    Public Sub New()
        InitializeComponent()

        ' Override back color and fore color values:
        _title.BackColor = Theme.TitleBackColor
        _title.ForeColor = Theme.TitleForeColor
    End Sub

    Public Sub New(ByVal title As String, ByVal ParamArray children() As ExpandablePanel)
        Me.New()
        SetTitle(title)
        AddItems(children)
    End Sub

    ''' <summary>
    ''' The flag is only stored, after the items are already placed, so it does not change their
    ''' layout here.
    ''' </summary>
    Public Sub New(ByVal title As String, ByVal autoLayout As Boolean, ByVal ParamArray children() As ExpandablePanel)
        Me.New(title, children)
        SetAutoLayout(autoLayout)
    End Sub

#End Region


#Region " METHODS "

    Public Sub SetAutoLayout(ByVal value As Boolean)
        _autoLayout = value
    End Sub

    ''' <summary>
    ''' Calls ResetCommand on every ILayoutContainer anywhere inside each item, nested ones
    ''' included.
    ''' </summary>
    Public Sub ApplyToItems()
        For Each _control In _items
            __resetUpgradePanel(_control)
        Next
    End Sub

    Private Shared Sub __resetUpgradePanel(ByVal c As Control)
        If TypeOf (c) Is ILayoutContainer Then
            Dim upgradePanel As ILayoutContainer = c
            upgradePanel.ResetCommand()
        End If
        For Each child As Control In c.Controls
            __resetUpgradePanel(child)
        Next
    End Sub

    ''' <summary>
    ''' Each call builds a fresh list, but controls and handlers added by earlier calls are not
    ''' removed here.
    ''' </summary>
    Public Sub AddItems(ByVal ParamArray value() As ExpandablePanel)
        _items = New List(Of ExpandablePanel)
        For Each item In value
            _items.Add(item)
        Next
        __reloadChildren()
    End Sub

    Private Sub __updateControlPositions()
        ' With a 20-pixel title, the first item goes at y 22, and a 50-pixel item puts the next
        ' one at y 74.
        Dim current As New Point(1, _title.Height + 2)
        _title.Location = New Point(1, 0)
        _title.Width = Width - 1
        If _items Is Nothing Then Return
        For Each _control In _items
            _control.Location = current
            current = New Point(current.X, current.Y + _control.Size.Height + 2)
            _control.Size = New Size(Width - 1, _control.Size.Height)
        Next
    End Sub

    Public Function GetActive() As Boolean
        Return _active
    End Function

    Public Sub SetActive(ByVal value As Boolean)
        If _active = value Then Return
        _active = value
        RefreshEnabledState()
    End Sub

    Public Sub RefreshEnabledState()
        If _items Is Nothing Then Return
        ' Inactive collapses every item, while active expands every item and then collapses the
        ' first.
        If Not _active Then
            For Each _control In _items
                _control.Collapse()
            Next
        Else
            For Each _control In _items
                _control.Expand()
            Next
            If _items Is Nothing OrElse _items.Count <= 0 Then Return
            _items(0).Collapse()
        End If
    End Sub

    Private Sub __reloadChildren()
        __updateControlPositions()
        For Each _control In _items
            Me.Controls.Add(_control)
        Next
        For Each _control In _items
            _control.AddOpenedHandler(AddressOf HandleItemOpened)
            _control.AddBorderShownHandler(AddressOf HandleItemBorderShown)
        Next
        For Each _control In _items
            _control.AddCompletedHandler(AddressOf HandleItemCompleted)
            _control.AddBorderHiddenHandler(AddressOf HandleItemBorderHidden)
        Next
    End Sub

    Private Sub HandleItemBorderHidden(ByVal sender As Object, ByVal e As EventArgs)
        SetDirty(False)
    End Sub

    ''' <summary>
    ''' With a 20-pixel title and saved heights of 100 and 150, the sum is 270, so a 200-pixel-high
    ''' control becomes active.
    ''' </summary>
    Public Sub MeasureContentHeight()
        Dim _height = _title.Height
        For Each _control In _items
            _height += _control.GetSavedSize().Height
        Next
        SetActive(_height > Height)
    End Sub

    Private Sub HandleItemCompleted(ByVal sender As Object, ByVal e As EventArgs)
        ' The DirectCast requires every sender to be an ExpandablePanel.
        RaiseEvent ItemSelected(sender, New ControlEventArgs(DirectCast(sender, ExpandablePanel)))
        SetDirty(False)
        For Each _control In _items
            _control.RefreshHeader()
        Next
    End Sub

    Private Sub HandleItemBorderShown(ByVal sender As Object, ByVal e As EventArgs)
        SetDirty(True)
        If GetActive() Then
            ExpandAll()
        End If
        ' Restacks the items below the one whose border appeared, after any expansion.
        __pullControlOnMinus(DirectCast(sender, ExpandablePanel))
    End Sub

    Private Sub ExpandAll()
        For Each _c In _items
            If Not _c.IsExpanded() Then
                _c.Expand()
            End If
        Next
    End Sub

    Private Sub HandleItemOpened(ByVal sender As Object, ByVal e As EventArgs)
        SetDirty(True)
        __pullControlOnMinus(DirectCast(sender, ExpandablePanel))
    End Sub

    ''' <summary>
    ''' Works in list order, so each later item lands 2 pixels below its predecessor's already-moved
    ''' bottom edge and keeps its own X.
    ''' </summary>
    Private Sub __pullControlOnMinus(ByVal button As ExpandablePanel)
        For Each _testmp In _items
            If _items.IndexOf(_testmp) > _items.IndexOf(button) Then
                Dim exp = _testmp.Location.X
                Dim tmp As ExpandablePanel = _items(_items.IndexOf(_testmp) - 1)
                Dim eyp = tmp.Location.Y + tmp.Size.Height
                _testmp.Location = New Point(exp, eyp + 2)
            End If
        Next
    End Sub

    Private Sub ItemStackPanel_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Recomputes every position and width from scratch.
        __updateControlPositions()
    End Sub

    Private Sub ItemStackPanel_Resize(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the title is resized here, to the full width rather than the Width - 1 used during
        ' layout.
        _title.Size = New Size(Width, _title.Height)
    End Sub

    Public Sub SetTitle(ByVal value As String)
        _title.Text = value
    End Sub

    Public Function GetItems() As ExpandablePanel()
        Return _items.ToArray()
    End Function

    Private Sub ItemStackPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If Not _showWatermark Then Return
        If _watermark Is Nothing Then
            _watermark = ResourceLoader.LoadImage("")
        End If
        ' Puts the image's top-left corner so that its bottom-right corner touches the control's
        ' bottom-right corner.
        e.Graphics.DrawImage(_watermark, Width - _watermark.Width, Height - _watermark.Height)
    End Sub

    Public Sub SetDirty(ByVal value As Boolean)
        _dirty = value
    End Sub

#End Region

End Class
