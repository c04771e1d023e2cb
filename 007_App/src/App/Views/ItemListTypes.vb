' The disk entries and the rows that ItemListForm lists.

''' <summary>A disk of the information list: id, caption, value and the details shown on hover.</summary>
Public Class DiskEntry
    Public Property Id As String = String.Empty
    Public Property Caption As String
    Public Property Value As String
    Public Property Details As String
    Public Property Category As String
    Public Property Status As String
End Class

''' <summary>A list row: caption on the left, detail on the right.</summary>
Public Class ItemRow
    Inherits UserControl
    Private ReadOnly captionLabel As New Label With {.AutoSize = True, .Dock = DockStyle.Left}
    Private ReadOnly detailLabel As New Label With {.AutoSize = True, .Dock = DockStyle.Right}

    Public Sub New()
        Height = 18
        Controls.Add(detailLabel)
        Controls.Add(captionLabel)
    End Sub

    Public Sub SetCaption(ByVal text As String)
        captionLabel.Text = text
    End Sub

    Public Sub SetDetail(ByVal text As String)
        detailLabel.Text = text
    End Sub
End Class
