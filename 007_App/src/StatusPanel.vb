' Displays one provider's status as a title, two gauged rows, two text rows and a details link.
' Setting Heading decides whether the gauges and link are active; the two level properties colour
' their rows against alert levels read from InfoForm and drive the gauges on a 0–100 scale. Labels
' and Entries are only stored here and passed to EntryListForm when the details link is clicked.
Partial Public Class StatusPanel

    Private _heading As String
    Private _primaryLevel As Single
    Private _secondaryLevel As Single
    Private _fourthText As String
    Private _titleSuffix As String
    Private _labels As List(Of String)
    Private _entries As List(Of HDDLib.DetailedSmartInfo)

    Public Sub New()

        Me.InitializeComponent()

        Me._detailsLink.LinkColor = Theme.t

    End Sub

    Public Property Heading() As String
        Get
            Return Me._heading
        End Get
        Set(ByVal value As String)
            ' A Nothing or whitespace-only heading shows "Unknown Provider" and disables the link
            ' and both gauges; the raw value is stored either way.
            If (Not (value Is Nothing)) AndAlso (Not (value.Trim.Length = 0)) Then
                Me._titleLabel.Text = value
                Me._detailsLink.Enabled = True
                Me._secondaryGauge.SetRunning(True)
                Me._primaryGauge.SetRunning(True)
            Else
                Me._titleLabel.Text = "Unknown Provider"
                Me._detailsLink.Enabled = False
                Me._secondaryGauge.Enabled = False
                Me._primaryGauge.Enabled = False
            End If
            Me._heading = value
        End Set
    End Property

    Public Property PrimaryLevel() As Single
        Get
            Return Me._primaryLevel
        End Get
        Set(ByVal value As Single)
            Me._primaryLevel = value
            ' At or below the alert level the row turns red, so a value equal to the level is
            ' already flagged.
            If Not (value <= InfoForm.ReliabilityAlertLevel().d()) Then
                Me._primaryRow.ForeColor = Theme.y
            Else
                Me._primaryRow.ForeColor = Color.Red
            End If
            ' Fix truncates toward zero, so 37.8 shows "37 C", while the gauge gets 37.8 / 100 =
            ' 0.378.
            Me._primaryRow.Value = CInt(Fix(value)).ToString & " C"
            Me._primaryGauge.SetTargetValue(value / 100.0R)
        End Set
    End Property

    Public Property SecondaryLevel() As Single
        Get
            Return Me._secondaryLevel
        End Get
        Set(ByVal value As Single)
            Me._secondaryLevel = value
            If Not (value <= InfoForm.PerformanceAlertLevel().d()) Then
                Me._secondaryRow.ForeColor = Theme.y
            Else
                Me._secondaryRow.ForeColor = Color.Red
            End If
            ' Unlike PrimaryLevel, the full Single text is shown, so 37.8 displays "37.8 C".
            Me._secondaryRow.Value = value.ToString & " C"
            Me._secondaryGauge.SetTargetValue(value / 100.0R)
        End Set
    End Property

    Public WriteOnly Property ThirdText() As String
        Set(ByVal value As String)
            Me._thirdRow.Value = value
        End Set
    End Property

    Public Property FourthText() As String
        Get
            Return Me._fourthText
        End Get
        Set(ByVal value As String)
            Me._fourthRow.Value = value
            Me._fourthText = value
        End Set
    End Property

    Public Sub SetFourthHighlight(ByVal value As Boolean)
        If Not value Then
            Me._fourthRow.ForeColor = Theme.y
        Else
            Me._fourthRow.ForeColor = Color.Red
        End If
    End Sub

    Public Sub AppendTitle(ByVal value As String)
        Me._titleSuffix = value
        ' The suffix is added to whatever text Heading left, and repeated calls keep appending.
        Me._titleLabel.Text &= " [" & value
    End Sub

    Public Property Labels() As List(Of String)
        Get
            Return Me._labels
        End Get
        Set(ByVal value As List(Of String))
            Me._labels = value
        End Set
    End Property

    Public Property Entries() As List(Of HDDLib.DetailedSmartInfo)
        Get
            Return Me._entries
        End Get
        Set(ByVal value As List(Of HDDLib.DetailedSmartInfo))
            Me._entries = value
        End Set
    End Property

    Private Sub DetailsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Both lists go to the dialog as stored and may be Nothing if never assigned; ShowDialog
        ' blocks until the form closes.
        Dim entryForm As New EntryListForm(Me.Labels, Me.Entries)
        entryForm.ShowDialog()
    End Sub

End Class
