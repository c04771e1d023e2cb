Public Class CategoryLinkPanel : Inherits UserControl
    Implements Handler

    Private ToolTip1 As New ToolTip

    Public Sub New()
        InitializeComponent()

        Me.DoubleBuffered = True

        currentLabels = New List(Of LinkLabel)

        CallbackRegistry.Register(Me)
    End Sub

    Private mGroup As IPathProvider
    Private currentLabels As List(Of LinkLabel)
    Private CheckedSubTweak As ButtonStyle
    Private wasClicked As Boolean

    Public Sub SetGroup(ByVal value As IPathProvider)
        Try
            SingleChoiceLabel.Text = Nothing
            mGroup = value
            currentLabels.Clear()
            If mGroup Is Nothing Then
                AdditionalLabel.Visible = True
                Exit Sub
            End If

            Me.Enabled = Not ItemValidator.a(mGroup)

            SingleChoiceLabel.Text = mGroup.a()

            For Each subTweak As ButtonStyle In mGroup.b()
                Dim newlabel As New LinkLabel
                newlabel.AutoSize = True
                newlabel.LinkColor = Theme.t
                newlabel.Tag = subTweak
                ToolTip1.SetToolTip(newlabel, subTweak.r())
                AddHandler newlabel.LinkClicked, AddressOf activateLabel
                currentLabels.Add(newlabel)
            Next

            AdditionalLabel.Visible = mGroup.b().Length = 0
            FlowLayoutPanel1.Visible = mGroup.b().Length > 0
            CheckedSubTweak = LinkLabelConnectivity()

            FlowLayoutPanel1.Controls.Clear()
            FlowLayoutPanel1.Controls.AddRange(currentLabels.ToArray)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Function GetGroup() As IPathProvider
        Return mGroup
    End Function

    Public Function FindFirstActiveEntry() As ButtonStyle
        For Each entry As ButtonStyle In GetGroup().b()
            If entry.o() Then Return entry
        Next

        Return Nothing
    End Function

    Private Sub activateLabel(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            wasClicked = True
            Dim link As LinkLabel = sender
            Dim currentTweak As ButtonStyle = link.Tag
            currentTweak.p(True)
            LinkLabelConnectivity()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Private Function LinkLabelConnectivity() As ButtonStyle
        Dim appliedTweak As ButtonStyle = Nothing

        Dim uncheckedLink As LinkLabel
        For Each uncheckedLink In currentLabels
            Dim currentTweak As ButtonStyle = uncheckedLink.Tag
            Dim oldstate As Boolean = False
            Try
                oldstate = currentTweak.o()
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
            uncheckedLink.Text = currentTweak.q()
            If Not oldstate Then
                uncheckedLink.Font = New Font(uncheckedLink.Font, FontStyle.Regular)
                uncheckedLink.LinkColor = Theme.t
                uncheckedLink.Cursor = Cursors.Hand
            Else
                uncheckedLink.Font = New Font(uncheckedLink.Font, System.Drawing.FontStyle.Bold)
                uncheckedLink.LinkColor = Color.Red
                uncheckedLink.Cursor = Cursors.Default
                appliedTweak = currentTweak
            End If
        Next

        Return appliedTweak
    End Function

    Public Function GetLinkClicked() As Boolean Implements Handler.a
        Return wasClicked
    End Function

    Public Sub ClearSelection() Implements Handler.b
        CheckedSubTweak.p(True)
    End Sub

    Public Sub UpdateLinks()
        LinkLabelConnectivity()
    End Sub
End Class
