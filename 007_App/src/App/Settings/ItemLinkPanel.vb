' Shows the items of one tree node as a row of link labels: each enabled item is drawn bold and
' red, and the others are drawn as clickable links. SetSource rebuilds the links from the node,
' and UpdateLinks restyles them and reports which item is enabled. Clicking a link enables its
' item, marks the panel as chosen and restyles the links. The two fonts are created once, on first
' need, and shared by all links. MarkActive re-enables the item that was active when SetSource
' last ran.
Namespace App.Settings
Partial Public Class ItemLinkPanel
    Implements IChoicePanel

    Public Sub New()
        Me.components = Nothing

        linkTips = New ToolTip
        Me.InitializeComponent()
        Me.DoubleBuffered = True


        links = New List(Of LinkLabel)

        ControlStyler.StyleLinkPanel(Me)
    End Sub


    ' current assigned group
    Private currentNode As ITreeNode
    ''' <summary>
    ''' Set when any link is clicked and never cleared here, not even when SetSource loads another
    ''' node.
    ''' </summary>
    Private chosen As Boolean
    ''' <summary>
    ''' Item found enabled when SetSource last ran; clicks do not update it, so MarkActive restores
    ''' that earlier state.
    ''' </summary>
    Private activeItem As ISettingItem

    Public Sub SetSource(ByVal node As ITreeNode)
        Try


            lblName.Text = Nothing

            currentNode = node
            ' Old labels are detached from the shared ToolTip and disposed before the list is
            ' emptied, so replaced links do not stay registered.
            For Each oldLink As LinkLabel In links
                linkTips.SetToolTip(oldLink, Nothing)
                oldLink.Dispose()
            Next
            links.Clear()

            If currentNode IsNot Nothing Then
                ' A locked node disables the whole panel, but its links are still built and shown.
                Me.Enabled = Not NodeLock.IsLocked(currentNode)

                lblName.Text = currentNode.GetName()

                Dim item As ISettingItem
                For Each item In currentNode.GetItems()

                    Dim lb As New LinkLabel
                    lb.AutoSize = True

                    lb.LinkColor = ThemeColors.UnSetColor

                    lb.Tag = item
                    linkTips.SetToolTip(lb, item.GetDescription())
                    AddHandler lb.LinkClicked, AddressOf OnLinkClicked
                    links.Add(lb)

                Next item

                ' lblEmpty is visible only when the node has no items; GetItems is called again
                ' for this check.
                lblEmpty.Visible = currentNode.GetItems().Length = 0
                flowLinks.Visible = True

                ' Styling runs before the labels are placed in the flow panel. The result is the
                ' last enabled item in list order, or Nothing.
                activeItem = UpdateLinks()


                ' Old children are removed, then the new links are added, with lblEmpty appended
                ' after them.
                flowLinks.Controls.Clear()
                flowLinks.Controls.AddRange(links.ToArray())
                flowLinks.Controls.Add(lblEmpty)
            Else

                ' With no node, nothing is active and only the empty label is made visible.
                activeItem = Nothing
                Me.lblEmpty.Visible = True

            End If
        Catch ex As Exception
            ErrorLogger.Report(ex)
        End Try
    End Sub
    Public Function GetSource() As ITreeNode
        Return Me.currentNode
    End Function
    ''' <summary>
    ''' Returns the first enabled item of the current node in GetItems order, or Nothing. It expects
    ''' SetSource to have been given a non-null node.
    ''' </summary>
    Public Function FirstAvailableItem() As ISettingItem
        Dim item As ISettingItem
        For Each item In Me.GetSource().GetItems()
            If item.IsEnabled() Then
                Return item
            End If
        Next

        Return Nothing
    End Function
    Private Sub OnLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            chosen = True
            ' The Tag holds the item assigned in SetSource, so the click enables that item
            ' directly; other items are not disabled here.
            CType(CType(sender, LinkLabel).Tag, ISettingItem).SetEnabled(True)
            UpdateLinks()
        Catch ex As Exception
            ErrorLogger.Report(ex)
        End Try
    End Sub

    ' returns active verb 
    Private Function UpdateLinks() As ISettingItem
        Dim lb As LinkLabel
        Dim item As ISettingItem

        Dim result As ISettingItem = Nothing
        For Each lb In links

            item = CType(lb.Tag, ISettingItem)
            Dim active As Boolean = False
            Try
                ' A failing IsEnabled is logged and the item is treated as inactive, so one bad
                ' item does not stop the rest from being restyled.
                active = item.IsEnabled()
            Catch ex As Exception
                ErrorLogger.Log(ex)
            End Try
            lb.Text = item.GetName()

            If active Then
                ' The font is derived from the current label's font the first time it is needed
                ' and then reused for every later link.
                If boldLinkFont Is Nothing Then boldLinkFont = New Font(lb.Font, FontStyle.Bold)
                lb.Font = boldLinkFont
                lb.LinkColor = Color.Red
                lb.Cursor = Cursors.Default
                ' If several items are enabled, the last one in list order is returned.
                result = item
            Else
                If regularLinkFont Is Nothing Then regularLinkFont = New Font(lb.Font, FontStyle.Regular)
                lb.Font = regularLinkFont
                lb.LinkColor = ThemeColors.UnSetColor
                lb.Cursor = Cursors.Hand
            End If

        Next

        Return result
    End Function

    Private linkTips As ToolTip
    Private boldLinkFont As Font
    Private regularLinkFont As Font
    Private links As List(Of LinkLabel)

    Public Function IsChosen() As Boolean Implements IChoicePanel.IsChosen
        Return Me.chosen
    End Function

    Public Sub MarkActive() Implements IChoicePanel.MarkActive
        ' Does nothing when SetSource found no enabled item or was given Nothing.
        If activeItem IsNot Nothing Then activeItem.SetEnabled(True)
    End Sub
End Class
End Namespace
