' What the defrag page App.Benchmark.BenchmarkForm (catalog c1) uses and nothing in the repository holds.
' Its engine is the disk engine front end HDDObserver.Implementation.DF (ScanEngine), as for the disk-scan page.
Imports HDDObserver.Implementation.DF

Namespace App.Benchmark
    ''' <summary>The defrag page's base: the tool pages' BaseShowControl; RepaintPage repaints the page while a run ticks.</summary>
    Public Class DefragPageBase
        Inherits BaseShowControl

        Protected Sub RepaintPage()
            Refresh()
        End Sub
    End Class
End Namespace

Namespace App.Benchmark
    ''' <summary>
    ''' A list view that shows a control in a cell (SetCell puts it there, GetCell gives it back). SetSelectionBackColor,
    ''' SetSelectionForeColor and SetCellBackColor take the selection and cell colours the designer sets; the cells are
    ''' laid out over the sub-item bounds.
    ''' </summary>
    Public Class CellListView
        Inherits ListView
        Private ReadOnly cells As New Dictionary(Of Point, Control)
        Private selectionBack, selectionFore, cellBack As Color

        ' The cells sit in the columns the designer adds: the list shows them as details.
        Public Sub New()
            Me.View = System.Windows.Forms.View.Details
        End Sub

        Public Sub SetSelectionBackColor(ByVal value As Color)
            selectionBack = value
        End Sub

        Public Sub SetSelectionForeColor(ByVal value As Color)
            selectionFore = value
        End Sub

        Public Sub SetCellBackColor(ByVal value As Color)
            cellBack = value
        End Sub

        Public Function GetCell(ByVal column As Integer, ByVal row As Integer) As Control
            Dim cell As Control = Nothing
            cells.TryGetValue(New Point(column, row), cell)
            Return cell
        End Function

        Public Sub SetCell(ByVal cell As Control, ByVal column As Integer, ByVal row As Integer)
            cells(New Point(column, row)) = cell
            Controls.Add(cell)
            PlaceCells()
        End Sub

        Private Sub PlaceCells()
            If Not IsHandleCreated Then Return
            For Each pair In cells
                If pair.Key.Y < Items.Count AndAlso pair.Key.X < Items(pair.Key.Y).SubItems.Count Then
                    Dim bounds = Items(pair.Key.Y).SubItems(pair.Key.X).Bounds
                    If pair.Key.X = 0 Then bounds.Width = Columns(0).Width
                    pair.Value.Bounds = bounds
                End If
            Next
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            PlaceCells()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(ByVal e As ColumnWidthChangedEventArgs)
            MyBase.OnColumnWidthChanged(e)
            PlaceCells()
        End Sub

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            PlaceCells()
        End Sub
    End Class
End Namespace

Namespace App.Benchmark
    ''' <summary>A percentage bar in a list cell: SetPercent sets the percentage (also as text), SetSmooth a smooth bar.</summary>
    Public Class ProgressCell
        Inherits ProgressBar

        Public Sub SetPercent(ByVal percent As Integer)
            Value = percent
            Text = percent & "%"
        End Sub

        Public Sub SetSmooth(ByVal smooth As Boolean)
            Style = If(smooth, ProgressBarStyle.Continuous, ProgressBarStyle.Blocks)
        End Sub
    End Class
End Namespace

Namespace App.Benchmark
    ''' <summary>
    ''' The defrag page's bar graph: the read share of the drive being worked on, from the engine's progress.
    ''' BeginRun clears it at a start, BeginDrive at each drive, ShowProgress draws the progress, EndRun fills it at the finish.
    ''' </summary>
    Public Class BarGraph
        Inherits Control
        Private share As Single

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginRun()
            SetShare(0)
        End Sub

        Public Sub BeginDrive()
            SetShare(0)
        End Sub

        Public Sub ShowProgress(ByVal e As ScanProgressEventArgs, ByVal progress As ScanProgress)
            If progress IsNot Nothing AndAlso progress.GetLength() > 0 Then SetShare(CSng(progress.GetPosition() / progress.GetLength()))
        End Sub

        Public Sub EndRun()
            SetShare(1)
        End Sub

        Private Sub SetShare(ByVal value As Single)
            share = value
            If IsHandleCreated AndAlso InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf Invalidate)) Else Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using brush As New SolidBrush(AppInfo.BlueAccentColor)
                e.Graphics.FillRectangle(brush, 0, 0, Width * share, Height)
            End Using
        End Sub
    End Class
End Namespace

Namespace __n6b86b273ff34fce19d6b804e
    ''' <summary>The defrag page's list colours.</summary>
    Partial Public Class AppColors
        Public Shared ReadOnly __nccdb886c4ff552af66612576 As Color = AppInfo.LightBackgroundColor
        Public Shared ReadOnly __na4446c07acf5fb4ac87b7d17 As Color = AppInfo.DarkTextColor
    End Class

    ''' <summary>The warning when no drive is ticked.</summary>
    Partial Public Class ErrorReporter
        Public Shared Sub WA(ByVal header As String, ByVal text As String)
            ErrorLogger.a(text, header)
        End Sub
    End Class
End Namespace

''' <summary>The defrag page's hidden strings (String.Empty).</summary>
Partial Public Class ResourceText
    Public Shared Function aer() As String
        Return String.Empty
    End Function
    Public Shared Function aew() As String
        Return String.Empty
    End Function
    Public Shared Function aex() As String
        Return String.Empty
    End Function
    Public Shared Function aey() As String
        Return String.Empty
    End Function
    Public Shared Function aih() As String
        Return String.Empty
    End Function
    Public Shared Function aqx() As String
        Return String.Empty
    End Function
    Public Shared Function aqy() As String
        Return String.Empty
    End Function
    Public Shared Function aqz() As String
        Return String.Empty
    End Function
    Public Shared Function ara() As String
        Return String.Empty
    End Function
    Public Shared Function arb() As String
        Return String.Empty
    End Function
    Public Shared Function arc() As String
        Return String.Empty
    End Function
    Public Shared Function ard() As String
        Return String.Empty
    End Function
    Public Shared Function are() As String
        Return String.Empty
    End Function
    Public Shared Function arf() As String
        Return String.Empty
    End Function
    Public Shared Function arg() As String
        Return String.Empty
    End Function
    Public Shared Function arh() As String
        Return String.Empty
    End Function
    Public Shared Function ari() As String
        Return String.Empty
    End Function
    Public Shared Function arj() As String
        Return String.Empty
    End Function
    Public Shared Function ark() As String
        Return String.Empty
    End Function
    Public Shared Function arl() As String
        Return String.Empty
    End Function
    Public Shared Function arm() As String
        Return String.Empty
    End Function
    Public Shared Function arn() As String
        Return String.Empty
    End Function
    Public Shared Function aro() As String
        Return String.Empty
    End Function
    Public Shared Function arp() As String
        Return String.Empty
    End Function
    Public Shared Function arq() As String
        Return String.Empty
    End Function
    Public Shared Function arr() As String
        Return String.Empty
    End Function
    Public Shared Function ars() As String
        Return String.Empty
    End Function
    Public Shared Function art() As String
        Return String.Empty
    End Function
    Public Shared Function aru() As String
        Return String.Empty
    End Function
    Public Shared Function arv() As String
        Return String.Empty
    End Function
    Public Shared Function arw() As String
        Return String.Empty
    End Function
    Public Shared Function arx() As String
        Return String.Empty
    End Function
    Public Shared Function ary() As String
        Return String.Empty
    End Function
    Public Shared Function arz() As String
        Return String.Empty
    End Function
    Public Shared Function asb() As String
        Return String.Empty
    End Function
    Public Shared Function asc() As String
        Return String.Empty
    End Function
    Public Shared Function asd() As String
        Return String.Empty
    End Function
    Public Shared Function ase() As String
        Return String.Empty
    End Function
    Public Shared Function asf() As String
        Return String.Empty
    End Function
    Public Shared Function asg() As String
        Return String.Empty
    End Function
    Public Shared Function ash() As String
        Return String.Empty
    End Function
    Public Shared Function bs() As String
        Return String.Empty
    End Function
    Public Shared Function bt() As String
        Return String.Empty
    End Function
    Public Shared Function cm() As String
        Return String.Empty
    End Function
    Public Shared Function cw() As String
        Return String.Empty
    End Function
    Public Shared Function cx() As String
        Return String.Empty
    End Function
    Public Shared Function cy() As String
        Return String.Empty
    End Function
    Public Shared Function cz() As String
        Return String.Empty
    End Function
    Public Shared Function da() As String
        Return String.Empty
    End Function
    Public Shared Function db() As String
        Return String.Empty
    End Function
    Public Shared Function dc() As String
        Return String.Empty
    End Function
    Public Shared Function dd() As String
        Return String.Empty
    End Function
    Public Shared Function de() As String
        Return String.Empty
    End Function
    Public Shared Function df() As String
        Return String.Empty
    End Function
    Public Shared Function dg() As String
        Return String.Empty
    End Function
    Public Shared Function dh() As String
        Return String.Empty
    End Function
    Public Shared Function di() As String
        Return String.Empty
    End Function
    Public Shared Function dj() As String
        Return String.Empty
    End Function
    Public Shared Function dk() As String
        Return String.Empty
    End Function
    Public Shared Function dl() As String
        Return String.Empty
    End Function
    Public Shared Function dm() As String
        Return String.Empty
    End Function
    Public Shared Function dn() As String
        Return String.Empty
    End Function
    Public Shared Function dp() As String
        Return String.Empty
    End Function
    Public Shared Function ez() As String
        Return String.Empty
    End Function
    Public Shared Function fa() As String
        Return String.Empty
    End Function
    Public Shared Function fb() As String
        Return String.Empty
    End Function
    Public Shared Function fc() As String
        Return String.Empty
    End Function
    Public Shared Function fd() As String
        Return String.Empty
    End Function
    Public Shared Function fe() As String
        Return String.Empty
    End Function
    Public Shared Function im() As String
        Return String.Empty
    End Function
    Public Shared Function nw() As String
        Return String.Empty
    End Function
    Public Shared Function tl() As String
        Return String.Empty
    End Function
End Class
