' Animates a user control between its full saved height and a header-only height, toggled by a
' mouse press on the header label. Expand shrinks the height by a fixed fraction per frame and
' Collapse grows it back to the saved size, each pumping messages and sleeping between frames. The
' saved size and location are captured at the first Expand after construction or after a Collapse
' finishes; the size-change handler keeps the saved width in step. Listeners registered through
' the Add/Remove pairs are told about shrink frames, border changes and completion. An icon is
' kept as two bitmaps and drawn at the header's right edge.
Imports System.Runtime.CompilerServices

#Region " DockPanel "

Public Class ExpandablePanel
    Inherits System.Windows.Forms.UserControl


#Region " global state events "

    ''' <summary>
    ''' Invoked by RaiseOpened on every shrink frame of Expand and once more when the shrink ends.
    ''' </summary>
    Private _opened As EventHandler

    Private _borderShown As EventHandler

    Private _borderHidden As EventHandler

    Private _completed As EventHandler

    ''' <summary>
    ''' Synchronized locks on this instance, so concurrent add and remove calls cannot lose a
    ''' handler while the combined delegate is rebuilt.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub AddOpenedHandler(ByVal value As EventHandler)
        _opened = CType([Delegate].Combine(_opened, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub RemoveOpenedHandler(ByVal value As EventHandler)
        ' Removing a handler that was never added leaves the list unchanged; removing the last one
        ' leaves Nothing, which each raise checks before invoking.
        _opened = CType([Delegate].Remove(_opened, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub AddBorderShownHandler(ByVal value As EventHandler)
        _borderShown = CType([Delegate].Combine(_borderShown, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub RemoveBorderShownHandler(ByVal value As EventHandler)
        _borderShown = CType([Delegate].Remove(_borderShown, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub AddBorderHiddenHandler(ByVal value As EventHandler)
        _borderHidden = CType([Delegate].Combine(_borderHidden, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub RemoveBorderHiddenHandler(ByVal value As EventHandler)
        _borderHidden = CType([Delegate].Remove(_borderHidden, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub AddCompletedHandler(ByVal value As EventHandler)
        _completed = CType([Delegate].Combine(_completed, value), EventHandler)
    End Sub

    <MethodImpl(MethodImplOptions.Synchronized)>
    Public Sub RemoveCompletedHandler(ByVal value As EventHandler)
        _completed = CType([Delegate].Remove(_completed, value), EventHandler)
    End Sub

#End Region


#Region " members "

    ''' <summary>
    ''' Full-height size restored by Collapse; its width is kept equal to the current width by
    ''' OnPanelSizeChanged.
    ''' </summary>
    Private _savedSize As Size

    ''' <summary>
    ''' Открыта ли панель в данный момент
    ''' </summary>
    Private _expanded As Boolean

    ''' <summary>
    ''' Blocks re-entry while a frame loop runs, since Application.DoEvents inside the loop can
    ''' deliver another header mouse press.
    ''' </summary>
    Private _isAnimating As Boolean

    ''' <summary>
    ''' When True, each frame moves Top by the height change so the bottom edge stays put.
    ''' </summary>
    Private _sizeLocked As Boolean

    Private _icon As Icon

    Protected _fullImage As Bitmap

    Private _smallImage As Bitmap

    Private _savedLocation As Point

    ''' <summary>
    ''' Fraction of the current height removed per Expand frame or added per Collapse frame.
    ''' </summary>
    Private _animationFactor As Double = 0.3

    ''' <summary>
    ''' True means the next Expand records size and location; DrawIcon also uses it to choose the
    ''' large image.
    ''' </summary>
    Private _captureSize As Boolean = True

    ''' <summary>
    ''' Target milliseconds per animation frame.
    ''' </summary>
    Private _frameDelay As Integer = 15

    Protected _largeIconSize As Integer = 18

    Protected _smallIconSize As Integer = 16

    Protected _hideIcon As Boolean = False

    ''' <summary>
    ''' Only when True does AnimateIconSize step the large icon size.
    ''' </summary>
    Protected _stopRequested As Boolean = False

    Protected _animationSteps As Integer = 5

    Private _hoverBackColor As System.Drawing.Color = Theme.FrameColor
    Private _backColor As System.Drawing.Color = Theme.HeaderBackColor
    Private _foreColor As System.Drawing.Color = Theme.HeaderForeColor
    Private _hoverForeColor As System.Drawing.Color = Theme.HoverForeColor

#End Region 'MEMBERS


    ''' <summary>
    ''' The setters give the header its colors, while the control's own BackColor comes from a
    ''' separate theme value.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        SetBackColor(Theme.HeaderBackColor)
        SetForeColor(Theme.HeaderForeColor)
        Me.BackColor = Theme.PanelBackColor

        Me._headerLabel.Image = ResourceLoader.GetDoubleArrowUp()

        Me.DoubleBuffered = True
    End Sub


#Region " properties "

    Public Sub SetTitle(ByVal value As String)
        _headerLabel.Text = value
    End Sub

    Public Sub SetHeaderHeight(ByVal value As Integer)
        ' should be the same for every panel
        _headerLabel.Size = New Size(_headerLabel.Width, value)
    End Sub

    Public Function GetContentHeight() As Integer
        ' Target height of Expand; the margin is 0, so this is the header height.
        Return _headerLabel.Size.Height + GetHeaderMargin() * 2
    End Function

    Private Function GetHeaderMargin() As Integer
        Return 0
    End Function

    Public Function IsExpanded() As Boolean
        Return _expanded
    End Function

    ''' <summary>
    ''' Only sets the flag, with no resizing or repaint.
    ''' </summary>
    Public Sub SetExpanded(ByVal value As Boolean)
        _expanded = value
    End Sub

    Public Function GetFrameDelay() As Integer
        Return _frameDelay
    End Function

    Public Sub SetFrameDelay(ByVal value As Integer)
        _frameDelay = value
    End Sub

    Public Function GetHoverBackColor() As System.Drawing.Color
        Return _hoverBackColor
    End Function

    Public Sub SetHoverBackColor(ByVal value As System.Drawing.Color)
        _hoverBackColor = value
    End Sub

    Public Function GetBackColor() As System.Drawing.Color
        Return _backColor
    End Function

    Public Sub SetBackColor(ByVal value As System.Drawing.Color)
        _backColor = value
        _headerLabel.BackColor = value
    End Sub

    Public Sub SetHoverForeColor(ByVal value As System.Drawing.Color)
        _hoverForeColor = value
        ' Also applies the color to the header at once, unlike the hover handler, which uses a
        ' theme color.
        _headerLabel.ForeColor = value
    End Sub

    Public Function GetForeColor() As System.Drawing.Color
        Return _foreColor
    End Function

    Public Sub SetForeColor(ByVal value As System.Drawing.Color)
        _foreColor = value
        _headerLabel.ForeColor = value
    End Sub

    Public Function GetAnimationFactor() As Double
        Return _animationFactor
    End Function

    Public Sub SetAnimationFactor(ByVal value As Double)
        _animationFactor = value
    End Sub

    Public Function GetSavedSize() As Size
        ' Grows the saved size to the current size if the control is taller than what was saved.
        If (_savedSize.Height < Me.Height) Then
            _savedSize = Me.Size
        End If
        Return _savedSize
    End Function

    Public Sub SetSizeLocked(ByVal value As Boolean)
        _sizeLocked = value
    End Sub

#End Region


#Region " methods "

    Public Overridable Sub Expand()
        Dim frameStart As DateTime
        Dim targetSize As Size
        Dim elapsed As TimeSpan
        Dim dy As Integer
        Dim dx As Integer

        ' Ignored during a running animation or when already shrunk.
        If Me._isAnimating Then
            Return
        End If

        If IsExpanded() Then
            Return
        End If

        ' Captures only once per cycle, so a second Expand before Collapse cannot overwrite the
        ' full size with a shrunk one.
        If _captureSize Then
            _captureSize = False
            _savedSize = Me.Size
            _savedLocation = Me.Location
        End If

        Me._isAnimating = True

        Do While Me.Size.Height > GetContentHeight()
            frameStart = DateTime.Now
            ' With factor 0.3, height 200 and header 24, frames give 140, 98, 68, 47, 32; the next
            ' value, 22, is below 24, so the loop exits and the final step sets 24.
            targetSize = New Size(Me.Size.Width, CInt(Math.Truncate(Me.Size.Height * (1 - GetAnimationFactor()))))
            If (targetSize.Height < GetContentHeight()) Then
                Exit Do
            End If

            dy = Me.Size.Height - targetSize.Height
            Me.Size = targetSize

            ' dy is positive while shrinking, so Top moves down by the amount lost.
            If _sizeLocked Then
                Me.Top += dy
            End If

            RaiseOpened()

            ' Hidden controls skip the wait and pump, so the loop runs through without delay.
            If Me.Visible Then
                Application.DoEvents()
                elapsed = DateTime.Now - frameStart
                ' Uses the Milliseconds component of the elapsed span; a frame overrunning the
                ' delay by more than 100 ms ends the loop and jumps to the final size.
                dx = GetFrameDelay() - elapsed.Milliseconds
                If (dx > 0) Then
                    System.Threading.Thread.Sleep(dx)
                ElseIf (dx < -100) Then
                    Exit Do
                End If
            End If
        Loop

        ' Snaps to the exact header height, because truncated steps rarely land on it.
        Me.Size = New Size(Me.Size.Width, GetContentHeight())

        If _sizeLocked Then
            ' Aligns the bottom edge with the saved bottom edge, removing any drift from truncated
            ' steps.
            Me.Top = _savedLocation.Y + _savedSize.Height - Me.Height
        End If

        RaiseOpened()
        SetExpanded(True)
        _isAnimating = False
        Refresh()
        HideBorder()
    End Sub

    Public Overridable Sub Collapse()
        Dim frameStart As DateTime
        Dim targetSize As Size
        Dim elapsed As TimeSpan
        Dim dy As Integer
        Dim dx As Integer

        If _isAnimating Then
            Return
        End If

        If Not IsExpanded() Then
            Return
        End If

        _isAnimating = True

        ' Cleared before the loop so the header paint stops drawing its border during growth.
        SetExpanded(False)

        Do While Me.Size.Height < _savedSize.Height
            frameStart = DateTime.Now
            ' From 24 toward 200 with factor 0.3: 31, 40, 52, 67, 87, 113, 146, 189; the next
            ' value, 245, exceeds 200, so the loop exits and the saved size is applied.
            targetSize = New Size(Me.Size.Width, CInt(Math.Truncate(Me.Size.Height * (1 + GetAnimationFactor()))))
            If (targetSize.Height > _savedSize.Height) Then
                Exit Do
            End If

            ' dy is negative while growing, so Top moves up by the amount gained when the size is
            ' locked.
            dy = Me.Size.Height - targetSize.Height

            If _sizeLocked Then
                Me.Top += dy
            End If

            Me.Size = targetSize
            ShowBorder()

            If Me.Visible Then
                Refresh()
                Application.DoEvents()
                elapsed = DateTime.Now - frameStart
                dx = GetFrameDelay() - elapsed.Milliseconds
                If (dx > 0) Then
                    System.Threading.Thread.Sleep(dx)
                ElseIf (dx < -200) Then
                    Exit Do
                End If
            End If
        Loop

        ' Restores size and location outright, so where the loop stopped does not matter.
        Size = _savedSize
        Location = _savedLocation

        ShowBorder()

        Refresh()

        SetExpanded(False)
        ' Re-arms capture for the next Expand and makes DrawIcon prefer the large image again.
        _captureSize = True
        _isAnimating = False

        ' Runs after the flags are reset, so completion listeners see the control idle and full
        ' size.
        AnimateIconSize()
    End Sub

    Protected Overridable Sub OnHeaderMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' feedback on hovering
        _headerLabel.BackColor = GetHoverBackColor()
        ' Uses the theme hover text color, not the value stored by SetHoverForeColor.
        _headerLabel.ForeColor = Theme.HoverTextColor
        _headerLabel.Image = ResourceLoader.GetDoubleArrowDown()
    End Sub

    Protected Overridable Sub OnHeaderMouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        ' restore color
        _headerLabel.BackColor = Me.GetBackColor()
        _headerLabel.ForeColor = GetForeColor()
        _headerLabel.Image = ResourceLoader.GetDoubleArrowUp()
    End Sub

    Protected Sub RaiseOpened()
        ' Invokes the handlers synchronously on the caller's thread, with this control as sender.
        If _opened IsNot Nothing Then
            _opened.Invoke(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Sub ShowBorder()
        ' Only switches from None, leaving any other style alone; listeners are notified on every
        ' call, including each Collapse frame.
        If BorderStyle = System.Windows.Forms.BorderStyle.None Then
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End If
        If _borderShown IsNot Nothing Then
            _borderShown.Invoke(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Sub HideBorder()
        BorderStyle = System.Windows.Forms.BorderStyle.None
        If _borderHidden IsNot Nothing Then
            _borderHidden.Invoke(Me, EventArgs.Empty)
        End If
    End Sub

    Protected Sub AnimateIconSize()
        Dim initialSize As Integer
        Dim i As Integer

        If _stopRequested Then
            Application.DoEvents()
            initialSize = _largeIconSize

            For i = 1 To _animationSteps
                ' With initial 18, small 16 and 5 steps: 16.4, 16.8, 17.2, 17.6 and 18.0 truncate
                ' to 16, 16, 17, 17 and 18, so the last step restores the initial size.
                _largeIconSize = CInt(Fix(_smallIconSize + CSng(initialSize - _smallIconSize) / CSng(_animationSteps) * i))

                SetIcon(_icon)

                If Me.Visible Then
                    Me.Refresh()
                    System.Threading.Thread.Sleep(10)
                End If
            Next
        End If

        ' Raised whether or not the icon was animated.
        If _completed IsNot Nothing Then
            _completed.Invoke(Me, EventArgs.Empty)
        End If
    End Sub

#End Region 'METHODS


#Region " handlers "

    Private Sub OnPanelSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._headerLabel.Location = New Point(GetHeaderMargin(), GetHeaderMargin())

        Me._headerLabel.Size = New Size(Me.Width - GetHeaderMargin() * 2, Me._headerLabel.Height)

        ' Keeps only the saved height, so a width change made while shrunk survives Collapse.
        If (_savedSize.Width <> Me.Size.Width) Then
            Me._savedSize = New Size(Me.Size.Width, _savedSize.Height)
        End If
    End Sub

    Protected Sub OnHeaderMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The flag is True after Expand, so a press then runs Collapse.
        If IsExpanded() Then
            Collapse()
        Else
            Expand()
        End If
    End Sub

    Public Sub SetIcon(ByVal value As Icon)
        Dim icon As Icon
        Dim g As Graphics
        Dim bm As Bitmap

        If (value Is Nothing) Then
            ' restore empty value
            _fullImage = Nothing
            Me._smallImage = Nothing
            _icon = Nothing
            Return
        End If

        ' Only the first icon is kept, so later calls from AnimateIconSize rebuild both sizes from
        ' the same source.
        If (_icon Is Nothing) Then
            Me._icon = value
        End If

        ' The Icon constructor picks the nearest image in the icon; the size checks below rescale
        ' when that image size differs from the one asked for.
        icon = New Icon(value, Me._largeIconSize, Me._largeIconSize)
        Me._fullImage = icon.ToBitmap()
        _smallImage = New Icon(icon, Me._smallIconSize, Me._smallIconSize).ToBitmap()

        ' When the icon has no image of the small size, the large bitmap is scaled down with
        ' bicubic interpolation instead.
        If (_smallImage.Height <> Me._smallIconSize) Then
            _smallImage = New Bitmap(Me._smallIconSize, Me._smallIconSize)

            g = Graphics.FromImage(_smallImage)

            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

            g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic

            g.DrawImage(Me._fullImage, 0, 0, Me._smallIconSize, Me._smallIconSize)
            g.Dispose()
        End If

        ' No rescale is needed when the icon already held the large size.
        If (_fullImage.Height = Me._largeIconSize) Then
            Return
        End If

        bm = New Bitmap(Me._largeIconSize, Me._largeIconSize)
        g = Graphics.FromImage(bm)

        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic

        g.DrawImage(_fullImage, 0, 0, Me._largeIconSize, Me._largeIconSize)
        g.Dispose()
        _fullImage = bm
    End Sub

    Private Sub OnHeaderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The black border is drawn only while the flag is True, that is, while shrunk to the
        ' header.
        If (Me._expanded) Then

            Dim thickness As Integer = 1

            Dim borderColor As Color = Color.Black

            ControlPaint.DrawBorder(e.Graphics, _headerLabel.ClientRectangle, borderColor, thickness, ButtonBorderStyle.Solid, borderColor, thickness, ButtonBorderStyle.Solid, borderColor, thickness, ButtonBorderStyle.Solid, borderColor, thickness, ButtonBorderStyle.Solid)
        End If

        DrawIcon(e.Graphics, 0, 0)

    End Sub

    Private Sub OnPanelPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Passes the header's location so the icon lines up with the header in the control's
        ' coordinates.
        DrawIcon(e.Graphics, Me._headerLabel.Location.X, Me._headerLabel.Location.Y)
    End Sub

    Private Sub DrawIcon(ByVal og As Graphics, ByVal x As Integer, ByVal y As Integer)
        ' The small image is used between an Expand and the end of the next Collapse, or when no
        ' large image exists.
        If ((Not Me._captureSize) OrElse (Me._fullImage Is Nothing)) Then
            If (Me._smallImage Is Nothing) Then
                Return
            End If

            If Not (Me._hideIcon) Then
                ' Right-aligns the image inside the header; with _hideIcon set it goes at the left
                ' corner instead.
                og.DrawImage(Me._smallImage, Me._headerLabel.Width + x - Me._smallIconSize, y)
            Else
                og.DrawImage(Me._smallImage, x, y)
            End If
        Else
            If Not (Me._hideIcon) Then
                og.DrawImage(Me._fullImage, Me._headerLabel.Width + x - Me._largeIconSize, y)
            Else
                og.DrawImage(Me._fullImage, x, y)
            End If
        End If
    End Sub

    Public Sub RefreshHeader()
        Me._headerLabel.Refresh()
    End Sub

#End Region

End Class

#End Region
