Imports System.Threading

Namespace Scanner
    ''' <summary>
    ''' Dialogove okno, ktore zobrazuje cakaciu spravu
    ''' </summary>
    Partial Public Class WaitDialog
        Inherits __n5feceb66ffc86f38d952786c.__nab61fa17231fe8fe9e1cd7d2

#Region "Dynamicky obsah"
        ''' <summary>
        ''' Nastavuje text spravy
        ''' </summary>
        Public Shared Sub SetMessage(ByVal text As String)
            ' This needs an instance created by ShowWaiting. After CloseWaiting, instance is
            ' Nothing and this call fails.
            instance.yDk.Text = text

        End Sub
#End Region

#Region "Static"
        ''' <summary>
        ''' Zobrazi okno (thread-safe)
        ''' </summary>
        ''' <param name="text">Infromacny text</param>
        Public Overloads Shared Sub ShowWaiting(ByVal text As String)
            ' The dialog runs its modal loop on its own thread. This overload sets the text after
            ' that thread starts.
            instance = New WaitDialog()
            Dim td As Thread

            td = New Thread(AddressOf ShowModal)
            td.Start()
            SetMessage(text)
        End Sub

        ''' <summary>
        ''' This overload stores both values and the text before the thread starts. Shown starts TC
        ''' only when yesB is not Nothing.
        ''' </summary>
        Public Overloads Shared Sub ShowWaiting(ByVal text As String, ByVal yesB As __nd4735e3a265e16eee03f5971.J, ByVal noB As __nd4735e3a265e16eee03f5971.J)
            instance = New WaitDialog()
            instance.primaryInfo = yesB
            instance.secondaryInfo = noB
            SetMessage(text)

            Dim td As Thread
            td = New Thread(AddressOf ShowModal)
            td.Start()

        End Sub
        ''' <summary>
        ''' Zobrazi okno modalne
        ''' </summary>
        Private Shared Sub ShowModal()
            ' This uses whatever SetOwner last stored. If nothing was stored, the dialog has no
            ' owner.
            instance.ShowDialog(owner)
        End Sub
        ''' <summary>
        ''' Uzatvori okno (thread-safe)
        ''' </summary>
        Public Shared Sub CloseWaiting()
            If Not instance Is Nothing Then

                ' The flag must be set before Close, or FormClosing cancels the close.
                instance.closing = True
                instance.Close()
                instance = Nothing
            End If
        End Sub
        ''' <summary>
        ''' Nastavi rodica aby bol medzi nimi modalny vztah
        ''' </summary>
        ''' <param name="parent">Parent okna</param>
        Public Shared Sub SetOwner(ByVal parent As System.Windows.Forms.Form)
            owner = parent
        End Sub
#End Region

        Private Sub WaitDialog_FormClosing(ByVal sender As Object, ByVal args As System.Windows.Forms.FormClosingEventArgs)
            ' Any close that does not come from CloseWaiting is refused, including one by the
            ' user.
            If Not Me.closing Then
                args.Cancel = True
            End If

        End Sub
        Private Sub WaitDialog_Shown(ByVal sender As Object, ByVal args As System.EventArgs)
            If primaryInfo IsNot Nothing Then
                Dim spustac As New Thread(AddressOf TC)
                spustac.Name = bq.amd
                spustac.Start()
            End If
        End Sub
#Region "Ikony"
        ''' <summary>
        ''' Nastavuje ikonu pre progress a napis
        ''' </summary>
        Public Sub SetIcon(ByVal Value As Drawing.Icon)
            ' Nothing clears both bitmaps.
            If Value Is Nothing Then
                iconBitmap = Nothing
                smallIconBitmap = Nothing
                Exit Sub
            End If

            ' If the icon has no image of the exact size, a scaled bitmap is redrawn below.
            Dim icq As New Icon(Value, iconSize, iconSize)
            iconBitmap = icq.ToBitmap
            smallIconBitmap = New Icon(icq, smallIconSize, smallIconSize).ToBitmap

            ' The small bitmap is redrawn from the large one before the large one is resized
            ' itself.
            If smallIconBitmap.Height <> smallIconSize Then
                smallIconBitmap = New Bitmap(smallIconSize, smallIconSize)
                Dim gs As Graphics = Graphics.FromImage(smallIconBitmap)
                gs.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                gs.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                gs.DrawImage(iconBitmap, 0, 0, smallIconSize, smallIconSize)
                gs.Dispose()
            End If
            If iconBitmap.Height <> iconSize Then
                Dim bmpq As New Bitmap(iconSize, iconSize)
                Dim gx As Graphics = Graphics.FromImage(bmpq)
                gx.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                gx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                gx.DrawImage(iconBitmap, 0, 0, iconSize, iconSize)
                gx.Dispose()
                iconBitmap = bmpq
            End If
        End Sub
#End Region

#Region "Paint"
        ''' <summary>
        ''' Vlastny paint handler
        ''' </summary>
        Private Sub PaintAtOrigin(ByVal sender As Object, ByVal args As System.Windows.Forms.PaintEventArgs)
            Me.D(args.Graphics, 0, 0)
        End Sub
        ''' <summary>
        ''' Vlastny paint handler s posunom
        ''' </summary>
        Private Sub PaintWithOffset(ByVal sender As Object, ByVal args As System.Windows.Forms.PaintEventArgs)
            ' Drawing is shifted one pixel up and to the left.
            Me.D(args.Graphics, -1, -1)
        End Sub
#End Region
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso yDF IsNot Nothing Then
                yDF.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
