''' <summary>
''' Draws a round gauge whose needle eases toward a target value set through SetTargetValue, and
''' shows that target as a percentage in Label1. A background thread running MoveT moves the needle
''' position h toward myValue every 10 ms and posts repaints to the UI thread. OnPaint turns h into
''' a needle angle, using the centre and radius that SizeChange caches. SetRunning starts or stops
''' that thread, and stopping clears the loop flag and then joins the thread.
''' </summary>
Public NotInheritable Class GaugeControl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = Theme.ad
        ForeColor = Theme.y
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        Me.DoubleBuffered = True
        Label1.Location = New Point(CInt(Fix(Width * 0.25)), CInt(Fix(Height * 0.75)))

        AddHandler SizeChanged, AddressOf SizeChange
        ' MoveT only loops while RefreshOnPaint is True, and that field starts False, so the
        ' needle does not move until SetRunning(True) starts a new thread.
        StartMoving()

    End Sub

    Private Sub SizeChange(ByVal s As Object, ByVal e As EventArgs)
        CenterXSC = Width / 2
        CenterYSC = Height / 2
        ' The square root of a square cancels, so this is (CenterXSC + CenterYSC) / 2; for a 200
        ' by 100 control that is (100 + 50) / 2 = 75, and OnPaint uses 80% of it as the radius for
        ' the needle and the dots.
        DistanceSC = Math.Sqrt(((CenterXSC + CenterYSC) * (CenterXSC + CenterYSC))) / 2
        Label1.Location = New Point(CInt(Fix(Width * 0.25)), CInt(Fix(Height * 0.75)))
        Label1.Size = New Size(Width \ 2, Label1.Height)

    End Sub

    Private Sub MoveT(ByVal obj As Object)
        While RefreshOnPaint AndAlso Not IsDisposed
            Try
                If IsHandleCreated AndAlso Me.Enabled Then
                    ' Each 10 ms tick moves h 0.02 toward the target, so going from 0 to 0.5 takes
                    ' 25 ticks, about a quarter of a second; a gap under 0.02 counts as arrived.
                    If Math.Abs(h - myValue) >= 0.02 Then
                        Dim ch As Integer
                        If h > myValue Then
                            ch = -1
                        Else
                            ch = 1
                        End If
                        h += 0.02 * ch
                        ' Shows the target, not h, truncated toward zero: 0.456 becomes 45%.
                        Label1.Text = CInt(Fix(myValue * 100)) & "%"
                        Refresher()
                    ElseIf myValue <> 0 AndAlso rand.Next(50) = 1 Then
                        Dim myD As Double = (rand.NextDouble - 0.5) * 2 / 5
                        h += myD
                        Label1.Text = CInt(Fix(myValue * 100)) & "%"
                    End If
                End If
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try

            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub Refresher()
        If IsDisposed OrElse Not GetRunning() Then Return
        ' Posted, not waited for: StopMoving joins this thread on the UI thread.
        BeginInvoke(New EventCallback(AddressOf Refresh))
    End Sub

    Public _highlightColor As Color = Color.GreenYellow
    Public _arcColor As Color = Color.Green
    Public _dotColor As Color = Color.Black

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If IsDisposed Then Return
        MyBase.OnPaint(e)
        Dim g As System.Drawing.Graphics = e.Graphics
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        Dim circlePen As Pen
        If Enabled Then
            circlePen = New Pen(_arcColor, 2)
        Else
            circlePen = New Pen(Color.Gray, 2)
        End If
        Dim centre As New Point(Width \ 2, Height \ 2)

        g.DrawEllipse(circlePen, New Rectangle(New Point(0, 0), New Size(Width - 2, Height - 2)))

        Dim mytolg As Color, tolg As Pen
        mytolg = Color.FromArgb(100, CType(_arcColor.R, Int32), CType(_arcColor.G, Int32), CType(_arcColor.B, Int32))
        tolg = New Pen(mytolg, 2)
        Dim rect As New Rectangle(New Point(CInt(Fix(Width * 0.13)), CInt(Fix(Height * 0.5))), New Size(CInt(Fix(Width * 0.75)), CInt(Fix(Height * 0.75))))
        g.DrawArc(tolg, rect, 190, 160)
        g.DrawEllipse(New Pen(Color.Red, 3), Width \ 10, Height \ 2, 1, 1)
        g.DrawEllipse(New Pen(Color.Green, 3), Width - Width \ 10, Height \ 2, 1, 1)

        Dim t As Double = 1.1
        While t < 2
            Dim px As Integer = CInt(Fix(CenterXSC + DistanceSC * 0.8 * Math.Cos(Math.PI * t)))
            Dim py As Integer = CInt(Fix(CenterYSC + DistanceSC * 0.8 * Math.Sin(Math.PI * t)))

            g.DrawEllipse(New Pen(_dotColor, 1), px, py, 1, 1)
            t += 0.1
        End While

        g.DrawEllipse(New Pen(Color.White, 3), CInt(Fix(Me.Width * 0.8)), CInt(Fix(Me.Height * 0.7)), 1, 1)

        Dim mypen As Pen
        mypen = New Pen(Color.YellowGreen, 3)

        If Not Enabled Then
            mypen = New Pen(Color.Gray, 3)
        End If

        ' h = 0 gives the angle 1.15π, left of the pivot, h = 0.5 gives 1.5π, straight up, and h =
        ' 1 gives 1.85π; the pivot sits Height / 5 below the centre.
        Dim rv As Double = (h * 0.7 + 0.15)
        Dim myx As Integer = CInt(Fix(CenterXSC + (DistanceSC * 0.8) * Math.Cos(Math.PI * (1.0 + (rv)))))
        Dim myy As Integer = CInt(Fix(CenterYSC + Me.Height / 5 + (DistanceSC * 0.8) * Math.Sin(Math.PI * (1.0 + (rv)))))
        g.DrawLine(mypen, centre.X, centre.Y + Me.Height \ 5, myx, myy)

    End Sub

    Private h As Double, RefreshOnPaint As Boolean
    Private Shared ReadOnly rand As New Random(Date.Now.Millisecond)

    Public Function GetRunning() As Boolean
        Return RefreshOnPaint
    End Function

    Public Sub SetRunning(ByVal value As Boolean)
        If RefreshOnPaint = value Then Return
        RefreshOnPaint = value
        If Not RefreshOnPaint Then
            StopMoving()
        Else
            StartMoving()
        End If
    End Sub

    Private Sub StopMoving()
        RefreshOnPaint = False
        moveThread.Join()
    End Sub

    Private Sub StartMoving()

        moveThread = New Threading.Thread(New Threading.ParameterizedThreadStart(AddressOf MoveT))
        moveThread.IsBackground = True
        moveThread.Start()

    End Sub

    Public Sub SetTargetValue(ByVal value As Double)
        myValue = value
    End Sub

    Private CenterXSC As Double, CenterYSC As Double, DistanceSC As Double
    Private myValue As Double
    Private moveThread As Threading.Thread
End Class
