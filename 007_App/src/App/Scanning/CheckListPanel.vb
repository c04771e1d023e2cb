' Shows a catalog's items as link labels, drawing the enabled item bold and red, and lets the user
' enable an item by clicking its link. Assigning Group rebuilds the links, UpdateLinks restyles
' them from each source's current state, and the click handler enables a source and restyles
' again. The source enabled at load time is kept for Revert, and a flag records whether any link
' was clicked.
Namespace App.Scanning

    Partial Public Class CheckListPanel
        Implements IRevertable

        Private catalog As IItemCatalog
        ''' <summary>
        ''' One link per catalog item, in GetItems order; each Tag holds the IFlagSource that
        ''' UpdateLinks and the click handler read back.
        ''' </summary>
        Private links As List(Of LinkLabel)
        Private linkToolTip As New ToolTip()
        ''' <summary>
        ''' Assigned only in the Group setter, so clicks never change it and Revert restores the
        ''' load-time choice.
        ''' </summary>
        Private selectedSource As IFlagSource
        ''' <summary>
        ''' Becomes True on the first link click; nothing in this class sets it back to False.
        ''' </summary>
        Private userChanged As Boolean

        Public Sub New()
            Me.InitializeComponent()
            Me.DoubleBuffered = True
            links = New List(Of LinkLabel)()
            Skin.ApplyControl(Me)
        End Sub

        Public Property Group() As IItemCatalog
            Get
                Return catalog
            End Get
            Set(ByVal value As IItemCatalog)
                Try
                    labelTitle.Text = Nothing
                    catalog = value
                    ' Disposes each old link and any font UpdateLinks made for it, sparing the
                    ' shared default font.
                    For Each oldLink As LinkLabel In links
                        linkToolTip.SetToolTip(oldLink, Nothing)
                        oldLink.Dispose()
                        If oldLink.Font IsNot Control.DefaultFont Then oldLink.Font.Dispose()
                    Next
                    links.Clear()
                    If catalog IsNot Nothing Then
                        Me.Enabled = Not FeatureLock.IsLocked(catalog)
                        labelTitle.Text = catalog.GetTitle()
                        For Each source As IFlagSource In catalog.GetItems()
                            Dim link As New LinkLabel()
                            link.AutoSize = True
                            link.LinkColor = ThemeColors.Link
                            link.Tag = source
                            linkToolTip.SetToolTip(link, source.GetTooltip())
                            AddHandler link.LinkClicked, AddressOf Me.Link_LinkClicked
                            links.Add(link)
                        Next
                        labelEmpty.Visible = catalog.GetItems().Length = 0
                        flowLinks.Visible = True
                        ' Styles the new links before they are shown; if several sources report
                        ' enabled, the last in list order becomes selectedSource.
                        selectedSource = Me.UpdateLinks()
                        flowLinks.Controls.Clear()
                        flowLinks.Controls.Add(labelEmpty)
                        flowLinks.Controls.AddRange(links.ToArray())
                    Else
                        Me.Enabled = True
                        selectedSource = Nothing
                        flowLinks.Controls.Add(labelEmpty)
                        flowLinks.Visible = True
                        labelEmpty.Visible = True
                    End If
                Catch ex As Exception
                    ErrorReporter.Report(ex)
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Returns the first source in catalog order whose IsEnabled is True, or Nothing; Group
        ''' must be set or the loop throws.
        ''' </summary>
        Public Function FindFirstIncomplete() As IFlagSource
            For Each source As IFlagSource In Me.Group.GetItems()
                If source.IsEnabled() Then Return source
            Next
            Return Nothing
        End Function

        Private Sub Link_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Try
                userChanged = True
                ' Only the clicked source is enabled here; this handler does not disable the
                ' others, and the selection UpdateLinks returns is discarded.
                CType(CType(sender, LinkLabel).Tag, IFlagSource).SetEnabled(True)
                Me.UpdateLinks()
            Catch ex As Exception
                ErrorReporter.Report(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the last enabled source, or Nothing; a source whose IsEnabled throws is logged
        ''' and drawn as not enabled.
        ''' </summary>
        Private Function UpdateLinks() As IFlagSource
            Dim selected As IFlagSource = Nothing
            For Each link As LinkLabel In links
                Dim source As IFlagSource = CType(link.Tag, IFlagSource)
                Dim enabled As Boolean = False
                Try
                    enabled = source.IsEnabled()
                Catch ex As Exception
                    ErrorReporter.Log(ex)
                End Try
                link.Text = source.GetTitle()
                ' A new font is made on every pass, so the replaced one is disposed unless it is
                ' Control.DefaultFont.
                Dim oldFont As Font = link.Font
                If enabled Then
                    link.Font = New Font(link.Font, FontStyle.Bold)
                    link.LinkColor = Color.Red
                    link.Cursor = Cursors.Default
                    selected = source
                Else
                    link.Font = New Font(link.Font, FontStyle.Regular)
                    link.LinkColor = ThemeColors.Link
                    link.Cursor = Cursors.Hand
                End If
                If oldFont IsNot Control.DefaultFont Then oldFont.Dispose()
            Next
            Return selected
        End Function

        Public Function HasUserChanged() As Boolean Implements IRevertable.IsChanged
            Return userChanged
        End Function

        ''' <summary>
        ''' Re-enables the source that was enabled when Group was last assigned; does nothing when
        ''' there was none.
        ''' </summary>
        Public Sub ApplySelection() Implements IRevertable.Revert
            If selectedSource IsNot Nothing Then selectedSource.SetEnabled(True)
        End Sub

    End Class

End Namespace
