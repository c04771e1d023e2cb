Namespace Forms
Public Partial Class SplashForm
    Inherits BaseForm

#Region "Konstanten"
    Private largeIconSize As Integer = 24
    Private smallIconSize As Integer = 16
#End Region

#Region "Konstruktor"
    ''' <summary>
    ''' The constructor is private, so forms are only created through ShowSplash. The shared
    ''' instance holds the one open splash.
    ''' </summary>
    Private Sub New()
        MyBase.New()
        InitializeComponent()

        SetIcon(IconSource.sX(ResourceText.iy()))
    End Sub
#End Region

#Region "Statics"
    Public Shared Sub SetMessage(ByVal message As String)
        instance.lblCurrent.Text = message
    End Sub

    '''<summary>
    ''' Zeigt die SplashForm an. Diese api arbeitet als Threadwrapper, da die SplashForm in einem eigenen Thread ausgeführt wird.
    ''' </summary>
    ''' <param name="openText">Einblendung beim ersten Start</param>
    Public Shared Sub ShowSplash(ByVal openText As String)
        ' The form is created on the calling thread, but ShowDialog runs on a new thread. A later
        ' call closes the previous form and replaces instance.
        CloseSplash()
        instance = New SplashForm
        SetMessage(openText)

        Dim thread As New System.Threading.Thread(AddressOf ShowDialogThread)
        thread.Start(instance)
    End Sub

    '''<summary>
    ''' Zeigt die SplashForm an. Diese api arbeitet als Threadwrapper, da die SplashForm in einem eigenen Thread ausgeführt wird.
    ''' </summary>
    Public Shared Sub ShowSplash(ByVal openText As String, ByVal do4cmd As System.Windows.Forms.MethodInvoker, ByVal onShown As System.Windows.Forms.MethodInvoker)
        ' work and afterWork are assigned before the dialog thread starts, so they are already set
        ' when Shown fires.
        CloseSplash()
        instance = New SplashForm

        instance.work = do4cmd
        instance.afterWork = onShown
        SetMessage(openText)

        Dim thread As New System.Threading.Thread(AddressOf ShowDialogThread)
        thread.Start(instance)
    End Sub

    '''<summary>
    ''' Zeigt die SplashForm an
    ''' </summary>
    Private Shared Sub ShowDialogThread(ByVal form As Object)
        ' ownerForm must be set through SetOwner before ShowSplash, or the dialog opens without an
        ' owner. The form is handed over, as CloseSplash may clear instance before this runs.
        DirectCast(form, SplashForm).ShowDialog(ownerForm)
    End Sub

    '''<summary>
    ''' Versteckt die SplashForm
    ''' </summary>
    Public Shared Sub CloseSplash()
        ' allowClose must be set before Close, otherwise FormClosing cancels the close. Calling
        ' this again after instance is cleared does nothing.
        Dim form As SplashForm = instance
        instance = Nothing
        If form IsNot Nothing Then form.CloseWhenShown()
    End Sub

    ''' <summary>
    ''' Closes the form on its dialog thread; a form that is not shown yet closes as soon as it is.
    ''' </summary>
    Private Sub CloseWhenShown()
        SyncLock Me
            allowClose = True
            If isShown Then BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Close))
        End SyncLock
    End Sub


    ''' <summary>
    ''' Speichert den Parent für Formpositions-Task
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub SetOwner(ByVal owner As System.Windows.Forms.Form)
        ownerForm = owner
    End Sub

    Private Shared instance As SplashForm
    Private Shared ownerForm As System.Windows.Forms.Form
#End Region

#Region "Handler"
    '''<summary>
    ''' Fängt das Versehentliche Schließen der SplashForm ab
    ''' </summary>
    Private Sub SplashForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Every close is cancelled, including the user's, until CloseSplash sets allowClose.
        If Not allowClose Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Beim Anzeigen der SplashForm
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SplashForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        SyncLock Me
            isShown = True
            If allowClose Then
                Close()
                Return
            End If
        End SyncLock
        ' The work runs on its own thread, so the dialog thread keeps pumping messages while it
        ' runs.
        If work IsNot Nothing Then
            Dim thread As New Threading.Thread(AddressOf RunWork) With {.Name = ResourceText.ix()}
            thread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Startet die Cmd-Funktion
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RunWork()
        ' A failing work is reported and the splash still closes. afterWork runs only after the
        ' splash is closed, on this worker thread.
        Try
            work.Invoke()
        Catch ex As System.Exception
            ErrorReporter.WH(ex)
        End Try

        CloseSplash()

        If afterWork IsNot Nothing Then
            Try
                afterWork.Invoke()
            Catch ex As System.Exception
                ErrorReporter.WH(ex)
            End Try
        End If
    End Sub

    Private work As System.Windows.Forms.MethodInvoker
    Private afterWork As System.Windows.Forms.MethodInvoker
    Private allowClose, isShown As Boolean
#End Region

#Region "Icon"
    Public Sub SetIcon(ByVal icon As System.Drawing.Icon)
        If icon Is Nothing Then
            largeIcon = Nothing
            smallIcon = Nothing
            Return
        End If

        ' The small icon is built from the 24-pixel icon, not from the original.
        Using sizedIcon As New System.Drawing.Icon(icon, largeIconSize, largeIconSize)
            largeIcon = sizedIcon.ToBitmap
            Using smallSizedIcon As New System.Drawing.Icon(sizedIcon, smallIconSize, smallIconSize)
                smallIcon = smallSizedIcon.ToBitmap
            End Using
        End Using

        ' If the icon has no frame of the requested size, the bitmap comes out at another size.
        ' For example, a 32-high result is redrawn into 16x16 from largeIcon, before largeIcon
        ' itself is rescaled.
        If smallIcon.Height <> smallIconSize Then
            smallIcon.Dispose()
            smallIcon = New System.Drawing.Bitmap(smallIconSize, smallIconSize)
            Dim smallGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(smallIcon)

            smallGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            smallGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            smallGraphics.DrawImage(largeIcon, 0, 0, smallIconSize, smallIconSize)
            smallGraphics.Dispose()
        End If

        If largeIcon.Height <> largeIconSize Then
            Dim scaledIcon As New System.Drawing.Bitmap(largeIconSize, largeIconSize)
            Dim largeGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(scaledIcon)

            largeGraphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            largeGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            largeGraphics.DrawImage(largeIcon, 0, 0, largeIconSize, largeIconSize)
            largeGraphics.Dispose()

            largeIcon.Dispose()
            largeIcon = scaledIcon
        End If
    End Sub

    Private largeIcon As System.Drawing.Bitmap, smallIcon As System.Drawing.Bitmap
    Private iconVisible As Boolean
#End Region

#Region "Bitmaps"

    Private Sub IconPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        PaintIcon(e.Graphics, 0, 0)
    End Sub

    Private Sub IconPaintShifted(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        PaintIcon(e.Graphics, -1, -1)
    End Sub

#Region "Zeichenfunktionen"
    ''' <summary>
    ''' IconPaintShifted passes -1,-1 to draw the icon one pixel up and left. Nothing is drawn until
    ''' an icon exists and iconVisible is True.
    ''' </summary>
    Private Sub PaintIcon(ByVal graphics As System.Drawing.Graphics, ByVal applyOffsetX As Integer, ByVal applyOffsetY As Integer)
        If largeIcon Is Nothing Then
            Return
        End If

        If iconVisible Then
            graphics.DrawImage(largeIcon, applyOffsetX, applyOffsetY)
        End If
    End Sub
#End Region

#End Region

End Class
End Namespace
