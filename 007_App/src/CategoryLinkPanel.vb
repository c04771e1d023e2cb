''' <summary>
''' Shows a single-choice group as a row of link labels, one per boolean option, inside a flow
''' panel. SetGroup throws away the previous labels and builds new ones for the given group.
''' LinkLabelConnectivity then restyles every label from its option's current value and returns the
''' active option. Clicking a label sets that option to true, records the click and restyles all
''' labels. The IRestorable members report whether a click happened, re-apply the option that was
''' active when the group was set, and restyle on request.
''' </summary>
Public Class CategoryLinkPanel : Inherits UserControl
    Implements IRestorable

    Private ToolTip1 As New ToolTip

    Public Sub New()
        InitializeComponent()

        Me.DoubleBuffered = True

        ' The list must exist before the first SetGroup call, which walks it to dispose the
        ' previous labels.
        currentLabels = New List(Of LinkLabel)

        CallbackRegistry.Register(Me)
    End Sub

    Private mGroup As ISelectTweaker
    Private currentLabels As List(Of LinkLabel)
    Private CheckedSubTweak As IBooleanTweaker
    Private wasClicked As Boolean

    Public Sub SetGroup(ByVal value As ISelectTweaker)
        Try
            SingleChoiceLabel.Text = Nothing
            mGroup = value
            For Each oldLabel As LinkLabel In currentLabels
                ' The tooltip is detached before the label is disposed, so ToolTip1 keeps no entry
                ' for a disposed control.
                ToolTip1.SetToolTip(oldLabel, Nothing)
                oldLabel.Dispose()
            Next
            currentLabels.Clear()
            ' With no group, only AdditionalLabel stays visible and CheckedSubTweak is cleared, so
            ' Restore then does nothing.
            If mGroup Is Nothing Then
                Me.Enabled = True
                CheckedSubTweak = Nothing
                FlowLayoutPanel1.Controls.Add(AdditionalLabel)
                FlowLayoutPanel1.Visible = True
                AdditionalLabel.Visible = True
                Exit Sub
            End If

            Me.Enabled = Not VistaOnlyAttribute.IsDisabled(mGroup)

            SingleChoiceLabel.Text = mGroup.Name

            ' Labels are created without text; LinkLabelConnectivity fills in each option's name.
            For Each subTweak As IBooleanTweaker In mGroup.Values
                Dim newlabel As New LinkLabel
                newlabel.AutoSize = True
                newlabel.LinkColor = Theme.t
                newlabel.Tag = subTweak
                ToolTip1.SetToolTip(newlabel, subTweak.Description)
                AddHandler newlabel.LinkClicked, AddressOf activateLabel
                currentLabels.Add(newlabel)
            Next

            ' AdditionalLabel is shown only when the group has no options.
            AdditionalLabel.Visible = mGroup.Values.Length = 0
            FlowLayoutPanel1.Visible = True
            ' Captures the option active right now; Restore later sets this same option back to
            ' true.
            CheckedSubTweak = LinkLabelConnectivity()

            ' AdditionalLabel is added first so it always comes before the option labels.
            FlowLayoutPanel1.Controls.Clear()
            FlowLayoutPanel1.Controls.Add(AdditionalLabel)
            FlowLayoutPanel1.Controls.AddRange(currentLabels.ToArray)
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    Public Function GetGroup() As ISelectTweaker
        Return mGroup
    End Function

    ''' <summary>
    ''' Returns the first option in group order whose Value is true, or Nothing if none is; a group
    ''' must have been set.
    ''' </summary>
    Public Function FindFirstActiveEntry() As IBooleanTweaker
        For Each entry As IBooleanTweaker In GetGroup().Values
            If entry.Value Then Return entry
        Next

        Return Nothing
    End Function

    Private Sub activateLabel(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            wasClicked = True
            Dim link As LinkLabel = sender
            Dim currentTweak As IBooleanTweaker = link.Tag
            ' All labels are restyled afterwards, so any change this makes to the other options'
            ' values shows up too.
            currentTweak.Value = True
            LinkLabelConnectivity()
        Catch ex As Exception
            ErrorLogger.b(ex)
        End Try
    End Sub

    ''' <summary>
    ''' An option whose Value read throws counts as inactive. Active options get bold red text and a
    ''' default cursor. The last active one in label order is returned. For example, with three
    ''' options where only the second is true, the second is bolded and returned.
    ''' </summary>
    Private Function LinkLabelConnectivity() As IBooleanTweaker
        Dim appliedTweak As IBooleanTweaker = Nothing

        Dim uncheckedLink As LinkLabel
        For Each uncheckedLink In currentLabels
            Dim currentTweak As IBooleanTweaker = uncheckedLink.Tag
            Dim oldstate As Boolean = False
            Try
                oldstate = currentTweak.Value
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
            uncheckedLink.Text = currentTweak.Name
            If Not oldstate Then
                SetLinkFont(uncheckedLink, FontStyle.Regular)
                uncheckedLink.LinkColor = Theme.t
                uncheckedLink.Cursor = Cursors.Hand
            Else
                SetLinkFont(uncheckedLink, System.Drawing.FontStyle.Bold)
                uncheckedLink.LinkColor = Color.Red
                uncheckedLink.Cursor = Cursors.Default
                appliedTweak = currentTweak
            End If
        Next

        Return appliedTweak
    End Function

    Private Sub SetLinkFont(ByVal link As LinkLabel, ByVal style As FontStyle)
        Dim oldFont As Font = link.Font
        link.Font = New Font(oldFont, style)
        ' The old font is disposed unless it is the shared default font, which other controls
        ' still use.
        If oldFont IsNot Control.DefaultFont Then oldFont.Dispose()
    End Sub

    ''' <summary>
    ''' Becomes true after the first label click.
    ''' </summary>
    Public Function GetLinkClicked() As Boolean Implements IRestorable.IsModified
        Return wasClicked
    End Function

    Public Sub ClearSelection() Implements IRestorable.Restore
        If CheckedSubTweak IsNot Nothing Then CheckedSubTweak.Value = True
    End Sub

    Public Sub UpdateLinks() Implements IRestorable.RefreshValue
        LinkLabelConnectivity()
    End Sub
End Class
