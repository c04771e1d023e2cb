''' <summary>
''' The progress window of the leftover clean-up: opened over its owner with a title and a line,
''' moved on per entry, and closed at the end; its Cancel button stops the run.
''' </summary>
Public Class WindowDragger

    Public Enum HitTestCode
        NonClientLeftButtonUp = &HA2
        NonClientRightButtonDown = &HA4
    End Enum

    Private _mode As HitTestCode
    Private _form As Form
    Private _bar As ProgressBar
    Private _line As Label
    Private _cancelled As Boolean

    Public Sub a(ByVal mode As HitTestCode)
        _mode = mode
    End Sub

    Public Sub a(ByVal owner As Integer, ByVal title As String, ByVal line As String)
        _form = New Form With {.Text = title, .Size = New Size(380, 130), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .ControlBox = False, .ShowInTaskbar = False}
        _line = New Label With {.Text = line, .Location = New Point(10, 8), .Size = New Size(350, 18), .AutoEllipsis = True}
        _bar = New ProgressBar With {.Location = New Point(10, 30), .Size = New Size(350, 18)}
        Dim cancel As New Button With {.Text = "Cancel", .Location = New Point(285, 56)}
        AddHandler cancel.Click, Sub() _cancelled = True
        _form.Controls.AddRange(New Control() {_line, _bar, cancel})
        _form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Shows the progress and a line; True once the user has cancelled.</summary>
    Public Function a(ByVal value As Integer, ByVal total As Integer, ByVal line As String) As Boolean
        If _form IsNot Nothing Then
            _bar.Maximum = Math.Max(total, 1)
            _bar.Value = Math.Min(Math.Max(value, 0), _bar.Maximum)
            _line.Text = line
            Application.DoEvents()
        End If
        Return _cancelled
    End Function

    Public Sub c()
        If _form IsNot Nothing Then _form.Close()
        _form = Nothing
    End Sub

End Class
