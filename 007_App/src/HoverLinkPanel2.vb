''' <summary>
''' Clickable panel that highlights on hover. Mouse enter and leave call SetHighlighted, which swaps
''' in a background bitmap loaded once in the constructor and repaints. Paint draws a border while
''' highlighted and an optional overlay image at offset 5,5. Callers set the border color, overlay,
''' title, description and click action through the Set methods, and a click runs the stored action,
''' logging any exception.
''' </summary>
Public Class HoverLinkPanel2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _linkLabel3.LinkColor = Theme.HealColor
        Me._linkLabel4.ForeColor = Theme.ColorInfo

        _img = ResourceLoader.GetBitmap("DarkPanel.png")

    End Sub

    Private _borderColor As Drawing.Color
    Private _isSelected As Boolean

    Private _bgImage As Image
    Private _img As Image

    Private _invokeAction As MethodInvoker

#Region "Event handlers"

    Private Sub SimplePanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If _isSelected Then
            ' Width - 1 and Height - 1 keep the right and bottom edges inside the panel, since
            ' DrawRectangle covers one pixel more than the given size.
            e.Graphics.DrawRectangle(New Pen(_borderColor), 0, 0, Me.Width - 1, Me.Height - 1)
        End If
        If Not _bgImage Is Nothing Then
            e.Graphics.DrawImage(_bgImage, 5, 5)
        End If
    End Sub

    Private Sub SimplePanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SetHighlighted(True)
    End Sub

    Private Sub SimplePanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SetHighlighted(False)
    End Sub

    Private Sub HighlightPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' If no action was set, _invokeAction is Nothing, and the exception from invoking it
            ' is caught and logged here instead of escaping the click handler.
            _invokeAction.Invoke()
        Catch ex As Exception
            ErrorLogger.TraceError(ex)
        End Try
    End Sub

#End Region

    Public Sub SetHighlighted(ByVal value As Boolean)
        _isSelected = value
        If _isSelected Then
            Me.BackgroundImage = _img
        Else
            Me.BackgroundImage = Nothing
        End If
        ' Invalidate raises Paint again, so the border is drawn or dropped together with the
        ' background change.
        Me.Invalidate()
    End Sub

    Public Sub SetBorderColor(ByVal value As Drawing.Color)
        ' Takes effect only at the next repaint, for example the next SetHighlighted call.
        _borderColor = value
    End Sub

    Public Sub SetOverlayImage(ByVal value As Drawing.Image)
        _bgImage = value
    End Sub

    Public Sub SetClickAction(ByVal value As MethodInvoker)
        _invokeAction = value
    End Sub

    Public Sub SetTitle(ByVal value As String)
        Me._linkLabel3.Text = value
    End Sub

    Public Sub SetDescription(ByVal value As String)
        Me._linkLabel4.Text = value
    End Sub

End Class
