''' <summary>
''' Draws an animated radar scope: rings, crosshair, a rotating sweep line with a fading trail, and
''' blips that fade out. Setting SetRunning to True switches to the active colours and starts a
''' thread-pool loop in RunClock. That loop advances the angle, updates the trail held in points and
''' repaints through Invoke about every 10 ms. The loop and OnPaint share points, shadows, angle and
''' the sweep end point, and lock points and shadows while using them. The sweep counter acts as a
''' token, so starting a new sweep ends any older loop.
''' </summary>
Public Class RadarControl

    ' represent a circle

    Private Class RadarBlip
        Private xc As Integer
        Private yc As Integer
        Private alphaValue As Integer
        Private visibleValue As Boolean
        Public Sub New(ByVal initialAlpha As Integer, ByVal x As Integer, ByVal y As Integer)
            xc = x : yc = y : alphaValue = initialAlpha
        End Sub
        Public ReadOnly Property PositionX() As Integer
            Get
                Return xc
            End Get
        End Property
        Public ReadOnly Property PositionY() As Integer
            Get
                Return yc
            End Get
        End Property
        Public Property Alpha() As Integer
            Get
                Return alphaValue
            End Get
            Set(ByVal value As Integer)
                alphaValue = value
            End Set
        End Property
        Public Property IsVisible() As Boolean
            Get
                Return visibleValue
            End Get
            Set(ByVal value As Boolean)
                visibleValue = value
            End Set
        End Property
    End Class


    ' fields
    Private points As List(Of Point)
    ''' <summary>
    ''' Blips added by AddBlip, each faded and then dropped during painting.
    ''' </summary>
    Private [shadows] As List(Of RadarBlip)
    Private angle As Double
    Private x2 As Integer
    Private y2 As Integer
    Private rnd As Random
    Private xc As Double
    Private yc As Double
    Private radius As Double
    Public ActiveSweepColor As Color = Color.Orange
    Public ActiveRingColor As Color = Color.YellowGreen
    Public InactiveSweepColor As Color = Color.Gray
    Public InactiveRingColor As Color = Color.Gray
    Public GridColor As Color = Color.Gray
    Public SweepColor As Color = Color.GreenYellow
    Public RingColor As Color = Color.Green
    ''' <summary>
    ''' Caps the trail length and sets the trail's alpha step in OnPaint.
    ''' </summary>
    Private maxCount As Integer = 10
    Private stepA As Double = 0.05
    Private dark As Boolean = False
    ''' <summary>
    ''' Token for the current worker; RunClock keeps running only while its state equals this value.
    ''' </summary>
    Private sweep As Integer


    ' ctors

    Public Sub New()
        InitializeComponent()
        Control.CheckForIllegalCrossThreadCalls = False
        Me.DoubleBuffered = True
        Me.BackColor = Color.Black
        points = New List(Of Point)(maxCount)
        [shadows] = New List(Of RadarBlip)
        rnd = New Random(DateTime.Now.Millisecond)
        AddHandler Me.SizeChanged, AddressOf RadarControl_SizeChanged
        ' Computes the centre, radius and sweep end point once before the first resize.
        RadarControl_SizeChanged(Me, EventArgs.Empty)
        SweepColor = InactiveSweepColor
        RingColor = InactiveRingColor
    End Sub

    Private Sub RadarControl_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        xc = Me.Width \ 2
        yc = Me.Height \ 2
        ' The square root of a square leaves xc + yc, so the radius is the mean of the half-width
        ' and half-height: for 400x300 it is (200 + 150) / 2 = 175.
        radius = System.Math.Sqrt((xc + yc) * (xc + yc)) / 2
        x2 = CInt(Fix(xc + radius * Math.Cos(angle)))
        y2 = CInt(Fix(yc + radius * Math.Sin(angle)))
    End Sub

    Private Sub RunClock(ByVal state As Object)
        ' The loop ends when stopped with an empty trail, when the control is disposed, or when a
        ' newer sweep has replaced this one.
        While (dark OrElse points.Count > 0) AndAlso Not Me.IsDisposed AndAlso CInt(state) = sweep
            SyncLock points
                ' Each step adds 0.05 rad, and the angle drops back to 0 once it reaches 2π.
                angle = If(angle < 2 * Math.PI, angle + stepA, 0.0)
                ' While running, the oldest point is removed only once the trail holds maxCount
                ' points; when stopped, one point is removed per tick until the trail is empty and
                ' the loop ends.
                If Not (points.Count < maxCount AndAlso dark) Then
                    points.RemoveAt(0)
                End If
                If dark Then
                    points.Add(New Point(x2, y2))
                    x2 = CInt(Fix(xc + radius * Math.Cos(angle)))
                    y2 = CInt(Fix(yc + radius * Math.Sin(angle)))
                End If
            End SyncLock
            RefreshControl()
            System.Threading.Thread.Sleep(10)
        End While
    End Sub
    Private Sub RefreshControl()
        If Me.IsDisposed Then
            Return
        End If
        Try
            ' Runs Refresh on the control's own thread and blocks the worker until it returns.
            Me.Invoke(New EventCallback(AddressOf Refresh))
        Catch ex As InvalidOperationException
            ' No handle yet, or the control is being disposed: the sweep goes on, or ends with the control.
        End Try
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        ' outer circle
        Dim p As Pen = New Pen(RingColor, 2)
        ' center point
        Dim cp As New Point(Me.Width \ 2, Me.Height \ 2)
        g.DrawEllipse(p, New Rectangle(New Point(0, 0), New Size(Me.Width - 2, Me.Height - 2)))

        ' cricle in the middle
        Dim halfWidth As Integer = Me.Width \ 2
        Dim halfHeight As Integer = Me.Height \ 2
        Dim tcolor As Color = Color.FromArgb(100, RingColor.R, RingColor.G, RingColor.B)
        Dim d As Pen = New Pen(tcolor, 1)
        g.DrawEllipse(d, New Rectangle(New Point(halfWidth \ 2 - 1, halfHeight \ 2 - 1), New Size(halfWidth - 1, halfHeight - 1)))

        ' vertical, horizontal lines
        Dim fcolor As Color = Color.FromArgb(100, GridColor)
        Dim e1 As Pen = New Pen(fcolor, 1)
        g.DrawLine(e1, 0, halfHeight, Me.Width, halfHeight)
        g.DrawLine(e1, halfWidth, 0, halfWidth, Me.Height)


        Dim z As Pen = New Pen(SweepColor, 2)
        g.DrawLine(z, cp.X, cp.Y, x2, y2)

        SyncLock points
            Dim c As Integer = 0
            For Each k As Point In points
                ' Alpha rises by 256 \ 10 = 25 per point, so with ten points the oldest is drawn
                ' at 25 and the newest at 250.
                c += 256 \ maxCount
                Dim kp As Pen = New Pen(Color.FromArgb(c, SweepColor.R, SweepColor.G, SweepColor.B), 1)
                g.DrawLine(kp, cp.X, cp.Y, k.X, k.Y)
            Next
            DrawShadows(g)
        End SyncLock
    End Sub
    Private Sub DrawShadows(ByVal g As Graphics)
        SyncLock [shadows]
            For Each k As RadarBlip In [shadows]
                ' Each paint lowers a blip's alpha by 2, so a blip added at 256 is drawn for 127
                ' paints.
                k.Alpha = k.Alpha - 2
                If k.Alpha > 0 Then
                    Dim z As Pen = New Pen(Color.FromArgb(k.Alpha, SweepColor.R, SweepColor.G, SweepColor.B), 3)
                    g.DrawEllipse(z, k.PositionX, k.PositionY, 1, 1)
                Else
                    ' IsVisible set to True marks a faded blip for removal in the loop below.
                    k.IsVisible = True
                End If
            Next
            Dim i As Integer = [shadows].Count - 1
            ' The list is walked backwards so that RemoveAt does not shift entries that are still
            ' to be checked.
            While i >= 0
                If [shadows](i).IsVisible Then
                    [shadows].RemoveAt(i)
                End If
                i -= 1
            End While
        End SyncLock
    End Sub

    Public WriteOnly Property SetRunning() As Boolean
        Set(ByVal value As Boolean)
            ' Setting the current value again does nothing, so a second worker is never started
            ' for the same state.
            If dark = value Then
                Exit Property
            End If
            dark = value
            If Not dark Then
                SweepColor = InactiveSweepColor
                RingColor = InactiveRingColor
                ' Stopping clears the blips at once, while the trail drains in RunClock.
                EraseShadows()
            Else
                SweepColor = ActiveSweepColor
                RingColor = ActiveRingColor
                AddShadows()
            End If
        End Set
    End Property

    Private Sub EraseShadows()
        SyncLock [shadows]
            [shadows].Clear()
        End SyncLock
    End Sub
    Public Sub AddBlip()
        SyncLock [shadows]
            ' The distance is half the radius plus a random part below half the radius: with
            ' radius 175, rnd.Next(87) + 87.5 puts the blip between 87 and 173 pixels out along
            ' the current sweep angle.
            Dim diff As Integer = CInt(Fix(rnd.Next(CInt(Fix(radius)) \ 2) + radius / 2))
            Dim x As Integer = CInt(Fix(xc + diff * Math.Cos(angle)))
            Dim y As Integer = CInt(Fix(yc + diff * Math.Sin(angle)))
            [shadows].Add(New RadarBlip(256, x, y))
        End SyncLock
    End Sub
    Private Sub AddShadows()
        ' Raising the token makes any older RunClock loop fail its check and stop.
        sweep += 1
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf RunClock, sweep)
    End Sub

End Class
