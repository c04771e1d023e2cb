Imports System.Threading

Namespace Banner
Public Partial Class BannerForm

    Public Shared Sub ShowSplashAndPump()
        StartSplash()
        Application.DoEvents()
    End Sub
    Public Shared Sub CloseSplash()
        ' Does nothing if StartSplash was never called.
        If CurrentForm IsNot Nothing Then CurrentForm.Close()
    End Sub
    Public Shared Sub StartSplash()
        CurrentForm = New BannerForm()

        ' The dialog runs on its own thread so it keeps its own message loop while the caller
        ' loads; as a background thread it does not keep the process alive.
        Dim t As New Thread(AddressOf RunSplash)
        t.IsBackground = True
        t.Start()
    End Sub
    Private Shared Sub RunSplash()
        CurrentForm.ShowDialog()
    End Sub

    Public Shared Function GetProgressValue() As Integer
        Return CurrentForm.Progress.GetValue()
    End Function
    Public Shared Sub SetProgressValue(ByVal a As Integer)
        CurrentForm.Progress.SetValue(a)
    End Sub

    Public Shared Function GetStatusText() As String
        Return CurrentForm.StatusLabel.Text
    End Function
    Public Shared Sub SetStatusText(ByVal a As String)
        CurrentForm.StatusLabel.Text = a
    End Sub

    Public Sub SetBannerIcon(ByVal a As Icon)
        If a Is Nothing Then BannerImage = Nothing  : Return
        Dim b As Icon
        b = New Icon(a, IconSize, IconSize)

        BannerImage = b.ToBitmap()
        ' The Icon constructor may pick a frame of another size, so resample to an IconSize
        ' square.
        If BannerImage.Height <> IconSize Then
            Dim t As New Bitmap(IconSize, IconSize)
            Dim g As Graphics = Graphics.FromImage(t)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(BannerImage, 0, 0, IconSize, IconSize)
            g.Dispose()
            BannerImage = t
        End If
    End Sub

    Private Sub TitleBar_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        DrawBannerIcon(e.Graphics, 0, 0)
    End Sub
    Private Sub HostPanel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        DrawBannerIcon(e.Graphics, -1, -1)
    End Sub
    Private Sub DrawBannerIcon(ByVal a As Graphics, ByVal b As Integer, ByVal c As Integer)
        If FixedPosition = True Then
            a.DrawImage(BannerImage, b, c)
        Else
            ' Right-aligns the icon, for example width 414, offset -1, IconSize 16 gives x = 397.
            a.DrawImage(BannerImage, Accessors.GetControlForWidth(Me).Width + b - IconSize, c)
        End If
    End Sub
End Class
End Namespace
