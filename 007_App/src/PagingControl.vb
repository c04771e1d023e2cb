''' <summary>
''' Shows a list of controls one page at a time inside PnlControls, splitting them into pages by
''' their heights so that each page fits the panel's height minus the top and bottom padding.
''' SetItems and the PageIndex setter store state and call RepositionItems. RepositionItems asks
''' GetInd for the first item of the current page and of the next page, places that range top to
''' bottom, and refreshes the navigation buttons through UpdateButtons. Page boundaries are
''' recomputed from scratch on every layout, so changes to heights, spacing or panel size take
''' effect at the next layout. Resizing the panel triggers a layout on its own; the padding and
''' spacing setters do not.
''' </summary>
Public Class PagingControl
    Private _itemSpacing As Integer
    Private _topSpacing As Integer
    Private _bottomSpacing As Integer
    Private _sidesSpacing As Integer
    ''' <summary>
    ''' Zero-based and never clamped: a value past the last page, or below zero, gives an empty
    ''' panel because the start bound GetInd returns is not below the end bound.
    ''' </summary>
    Private _currPage As Integer
    ''' <summary>
    ''' Holds every item in order; only the current page's slice is ever a child of PnlControls.
    ''' </summary>
    Private _items As List(Of Control)

    Public Sub New()
        Me.InitializeComponent()
        _items = New List(Of System.Windows.Forms.Control)()
        Dim linkColor As Color = Theme.t
        Me.BtnStart.LinkColor = linkColor
        Me.BtnPrev.LinkColor = linkColor
        Me.BtnNext.LinkColor = linkColor
        Me.BtnEnd.LinkColor = linkColor
        ' The pages depend on the panel's height: lay the items out again whenever it changes.
        AddHandler Me.PnlControls.Resize, AddressOf Me.PnlControls_Resize
    End Sub

    Private Sub PnlControls_Resize(ByVal sender As Object, ByVal e As EventArgs)
        RepositionItems()
    End Sub

#Region "Public Methods"

    Public Sub SetItems(ByVal ParamArray items As Control())

        Me.SuspendLayout()
        ' The current page index is kept, so the same page number is shown for the new list, or an
        ' empty panel if the new list has fewer pages.
        _items.Clear()
        If items.Length > 0 Then
            _items.AddRange(items)
        End If
        RepositionItems()
        Me.ResumeLayout()

    End Sub

#End Region

#Region "Private Methods"
    Private Sub RepositionItems()
        Me.SuspendLayout()
        ' Removing all children first keeps items of other pages off the panel; they remain
        ' referenced in _items.
        PnlControls.Controls.Clear()
        Dim ytemp As Integer = TopPadding
        Dim pageStart As Integer = GetInd(_currPage)
        Dim pageEnd As Integer = GetInd(_currPage + 1)
        Dim i As Integer = pageStart
        While i < pageEnd
            Dim item As Control = _items(i)
            ' Every item sits at x = LeftPadding, and the next one starts below this item's height
            ' plus ItemSpacing.
            item.Location = New System.Drawing.Point(_sidesSpacing, ytemp)
            ytemp = ytemp + _itemSpacing + item.Height
            PnlControls.Controls.Add(item)
            i += 1
        End While
        UpdateButtons()
        Me.ResumeLayout()
    End Sub

    Private Sub UpdateButtons()
        Dim canShow As Boolean = _currPage > 0
        Me.BtnStart.Enabled = canShow
        Me.BtnPrev.Enabled = canShow
        ' Next and End stay enabled while the next page would start before the end of the list,
        ' that is, while a later page exists.
        canShow = GetInd(_currPage + 1) < _items.Count
        Me.BtnEnd.Enabled = canShow
        Me.BtnNext.Enabled = canShow

        Dim pages As Integer = GetPageCount()
        ' With no items GetPageCount is 0, and the label keeps whatever text it had before.
        If pages > 0 Then
            Me.LblCurrPage.Text = String.Format("Page {0} of {1}", _currPage + 1, pages)
        End If
        ' In design mode visibility is left untouched; at run time the label and buttons show only
        ' when there are at least two pages.
        If DesignMode Then
            Return
        End If
        Dim showBtns As Boolean = pages > 1
        Me.LblCurrPage.Visible = showBtns
        Me.BtnStart.Visible = showBtns
        Me.BtnPrev.Visible = showBtns
        Me.BtnNext.Visible = showBtns
        Me.BtnEnd.Visible = showBtns
    End Sub

    ''<param name="page">Page index.</param>
    ''<returns>Index of the first item on specified page.</returns>
    Private Function GetInd(ByVal page As Integer) As Integer
        ' Walks the items summing height plus spacing; an item that pushes the sum over
        ' AvailableHeight starts a new page, and the sum restarts at that item's height. Example:
        ' AvailableHeight 100, spacing 10, five items of height 40 give sums 50 and 100, then 150
        ' > 100, so page 1 starts at index 2; then 90, then 140, so page 2 starts at index 4. A
        ' page never reached returns Count.
        If page = 0 Then
            Return 0
        End If
        Dim ytemp As Integer = 0
        Dim pagesCount As Integer = 0
        Dim i As Integer = 0
        For Each item As Control In _items
            ytemp += item.Height + _itemSpacing
            If ytemp > AvailableHeight Then
                ytemp = item.Height
                pagesCount += 1
                If pagesCount = page Then
                    Return i
                End If
            End If
            i += 1
        Next
        Return _items.Count
    End Function

    Public Function GetPageCount() As Integer
        Dim pagesCount As Integer = 0
        Dim sum As Integer = 0
        ' Asks GetInd for successive page starts until one equals Count: with the five items
        ' above, starts 0, 2, 4, 5 give 3 pages; an empty list gives 0. Each GetInd call walks the
        ' whole list.
        While GetInd(pagesCount) <> _items.Count
            pagesCount += 1
        End While
        sum = pagesCount
        Return sum
    End Function
#End Region

    Public WriteOnly Property ItemSpacing() As Integer
        Set(ByVal value As Integer)
            _itemSpacing = value
        End Set
    End Property
    Public Property TopPadding() As Integer
        Get
            Return _topSpacing
        End Get
        Set(ByVal value As Integer)
            _topSpacing = value
        End Set
    End Property
    Public WriteOnly Property BottomPadding() As Integer
        Set(ByVal value As Integer)
            _bottomSpacing = value
        End Set
    End Property
    Public Property PageIndex() As Integer
        Get
            Return _currPage
        End Get
        Set(ByVal value As Integer)
            ' Laying out happens immediately, with no range check on the value.
            _currPage = value
            RepositionItems()
        End Set
    End Property
    Public ReadOnly Property Items() As Control()
        Get
            ' A new array, so changing it leaves the paged list alone; SetItems replaces the list.
            Return _items.ToArray()
        End Get
    End Property

    Public WriteOnly Property LeftPadding() As Integer
        Set(ByVal value As Integer)
            _sidesSpacing = value
        End Set
    End Property

    Private Sub BtnStart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PageIndex = 0
    End Sub

    Private Sub BtnPrev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PageIndex = PageIndex - 1
    End Sub

    Private Sub BtnNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PageIndex = PageIndex + 1
    End Sub

    Private Sub BtnEnd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The last page is the page count minus one because indices are zero-based.
        PageIndex = GetPageCount() - 1
    End Sub

    Public Function GetPanelControls() As System.Windows.Forms.Control()
        ' Copies only the panel's current children, the items on the displayed page, not the whole
        ' list.
        Dim array As Control() = New Control(Me.PnlControls.Controls.Count - 1) {}
        Me.PnlControls.Controls.CopyTo(array, 0)
        Return array
    End Function

    Public ReadOnly Property AvailableHeight() As Integer

        Get
            ' Example: panel height 300 with TopPadding 10 and BottomPadding 20 leaves 270, the
            ' budget GetInd compares against.
            Return Me.PnlControls.Height - Me._topSpacing - Me._bottomSpacing
        End Get
    End Property

End Class
