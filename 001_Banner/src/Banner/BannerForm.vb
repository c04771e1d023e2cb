' Runs a splash dialog on its own background thread and lets other threads update and close it.
' StartSplash stores the new form in the shared CurrentForm before the thread calls ShowDialog, so
' the static accessors and CloseSplash reach that same instance. The status and progress setters
' marshal through Invoke when called from a thread other than the dialog's. The banner icon is
' converted to an IconSize square bitmap and painted on both the title bar and the host panel.
Imports System.Threading

Namespace Banner
Public Partial Class BannerForm

    Public Shared Sub ShowSplashAndPump()
        StartSplash()
        Application.DoEvents()
    End Sub
    Public Shared Sub CloseSplash()
        Dim f As BannerForm = CurrentForm
        If f Is Nothing Then Return
        ' Waits until the dialog thread has created the handle so the close reaches its message loop.
        Do While Not f.IsHandleCreated
            Thread.Sleep(10)
        Loop
        f.Invoke(New MethodInvoker(AddressOf f.Close))
    End Sub
    Public Shared Sub StartSplash()
        CurrentForm = New BannerForm()

        Dim t As New Thread(AddressOf RunSplash)
        ' As a background thread, it does not keep the process alive if the splash is never
        ' closed.
        t.IsBackground = True
        t.Start()
    End Sub
    Private Shared Sub RunSplash()
        ' ShowDialog runs a message loop on this thread until the form closes, so this thread owns
        ' the form's handle.
        CurrentForm.ShowDialog()
    End Sub

    Public Shared Function GetProgressValue() As Integer
        Return CurrentForm.Progress.GetValue()
    End Function
    Public Shared Sub SetProgressValue(ByVal a As Integer)
        If CurrentForm.InvokeRequired Then
            CurrentForm.Invoke(New MethodInvoker(Sub() CurrentForm.Progress.SetValue(a)))
        Else
            CurrentForm.Progress.SetValue(a)
        End If
    End Sub

    Public Shared Function GetStatusText() As String
        If CurrentForm.InvokeRequired Then
            Return CStr(CurrentForm.Invoke(New Func(Of String)(Function() CurrentForm.StatusLabel.Text)))
        End If
        Return CurrentForm.StatusLabel.Text
    End Function
    Public Shared Sub SetStatusText(ByVal a As String)
        If CurrentForm.InvokeRequired Then
            CurrentForm.Invoke(New MethodInvoker(Sub() CurrentForm.StatusLabel.Text = a))
        Else
            CurrentForm.StatusLabel.Text = a
        End If
    End Sub

    Public Sub SetBannerIcon(ByVal a As Icon)
        If a Is Nothing Then BannerImage = Nothing  : Return
        Dim b As Icon
        ' If the icon lacks an image of exactly IconSize, a differently sized one can come back,
        ' which the height check below catches.
        b = New Icon(a, IconSize, IconSize)

        BannerImage = b.ToBitmap()
        b.Dispose()
        ' Rescales with bicubic interpolation so the stored bitmap is exactly IconSize square,
        ' e.g. a 32-pixel image drawn into a 16-pixel target.
        If BannerImage.Height <> IconSize Then
            Dim t As New Bitmap(IconSize, IconSize)
            Dim g As Graphics = Graphics.FromImage(t)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(BannerImage, 0, 0, IconSize, IconSize)
            g.Dispose()
            BannerImage.Dispose()
            BannerImage = t
        End If
    End Sub

    Private Sub TitleBar_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        DrawBannerIcon(e.Graphics, 0, 0)
    End Sub
    Private Sub HostPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' The -1 offsets shift the image one pixel up and left compared with the title bar.
        DrawBannerIcon(e.Graphics, -1, -1)
    End Sub
    Private Sub DrawBannerIcon(ByVal a As Graphics, ByVal b As Integer, ByVal c As Integer)
        If BannerImage Is Nothing Then Return
        If FixedPosition = True Then
            a.DrawImage(BannerImage, b, c)
        Else
            ' Right-aligns the icon: its left edge sits IconSize pixels before the width of the
            ' control from GetControlForWidth, shifted by b.
            a.DrawImage(BannerImage, Accessors.GetControlForWidth(Me).Width + b - IconSize, c)
        End If
    End Sub
End Class
End Namespace
