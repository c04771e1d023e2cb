' Shows the options of one item source as a row of link labels and marks the selected one in bold
' red. Setting Item rebuilds the links and records which option was selected at that moment.
' Clicking a link selects its option, raises the user-changed flag and restyles every link through
' UpdateLinks. ApplySelection later re-selects the option recorded when Item was set, and
' HasUserChanged reports whether any link was clicked.
Namespace RegistryCleanup
    Partial Public Class OptionListPanel
        Implements IOptionPanel

        Private m_Item As IItemSource
        Private m_Links As List(Of LinkLabel)
        Private m_ToolTip As New ToolTip()
        ''' <summary>
        ''' Option that UpdateLinks found selected when Item was last set; ApplySelection writes it
        ''' back.
        ''' </summary>
        Private m_InitialOption As IScanItem
        ''' <summary>
        ''' Set to True by Link_LinkClicked and never set back to False in this class, even when
        ''' Item changes.
        ''' </summary>
        Private m_UserChanged As Boolean

        Public Sub New()
            InitializeComponent()
            ' Double buffering reduces flicker while links are added and restyled.
            Me.DoubleBuffered = True
            m_Links = New List(Of LinkLabel)()
            ThemeApplier.Apply(Me)
        End Sub

        Public Property Item() As IItemSource
            Get
                Return m_Item
            End Get
            Set(ByVal value As IItemSource)
                Try
                    lblTitle.Text = Nothing
                    m_Item = value
                    ' Old links lose their tooltips and are disposed before new ones are made, so
                    ' each Item assignment starts from an empty m_Links.
                    For Each oldLink As LinkLabel In m_Links
                        m_ToolTip.SetToolTip(oldLink, Nothing)
                        oldLink.Dispose()
                    Next
                    m_Links.Clear()
                    If m_Item IsNot Nothing Then
                        ' A locked item disables the whole panel, but its links are still built so
                        ' the current choice stays visible.
                        Me.Enabled = Not ItemStatus.IsLocked(m_Item)
                        lblTitle.Text = m_Item.DisplayName
                        Dim link As LinkLabel
                        For Each opt As IScanItem In m_Item.Options
                            link = New LinkLabel()
                            link.AutoSize = True
                            link.LinkColor = NorlaRia.Base.CONSTS.LINK_COLOR
                            link.Tag = opt
                            m_ToolTip.SetToolTip(link, opt.Description)
                            AddHandler link.LinkClicked, AddressOf Link_LinkClicked
                            m_Links.Add(link)
                        Next
                        ' An empty Options array shows the no-options label, which sits in the link
                        ' panel.
                        lblNoOptions.Visible = m_Item.Options.Length = 0
                        flowOptions.Visible = True
                        ' UpdateLinks sets each link's text and style and returns the selected
                        ' option, which becomes the one ApplySelection restores. It is Nothing
                        ' when no option reports being selected.
                        m_InitialOption = UpdateLinks()
                        ' The no-options label always goes first in the flow panel, ahead of the
                        ' links, whether or not it is visible.
                        flowOptions.Controls.Clear()
                        flowOptions.Controls.Add(lblNoOptions)
                        flowOptions.Controls.AddRange(m_Links.ToArray())
                    Else
                        ' With no item there is nothing to restore, and only the no-options label
                        ' is added and shown.
                        m_InitialOption = Nothing
                        flowOptions.Controls.Add(lblNoOptions)
                        flowOptions.Visible = True
                        lblNoOptions.Visible = True
                    End If
                Catch ex As Exception
                    NorlaRia.Base.MessageForm.ShowException(ex)
                End Try
            End Set
        End Property

        Public ReadOnly Property SelectedOption() As IScanItem
            Get
                ' Reads IsSelected live from the options, so the result can differ from the option
                ' recorded when Item was set.
                For Each opt As IScanItem In Item.Options
                    If opt.IsSelected Then
                        Return opt
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Private Sub Link_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Try
                m_UserChanged = True
                ' The click only assigns IsSelected on its own option. UpdateLinks then reads
                ' IsSelected back from every option, so what the options report after this
                ' assignment decides the styling.
                CType(CType(sender, LinkLabel).Tag, IScanItem).IsSelected = True
                UpdateLinks()
            Catch ex As Exception
                NorlaRia.Base.MessageForm.ShowException(ex)
            End Try
        End Sub

        Private Function UpdateLinks() As IScanItem
            Dim selected As IScanItem = Nothing
            Dim opt As IScanItem
            Dim isSelected As Boolean
            For Each link As LinkLabel In m_Links
                opt = CType(link.Tag, IScanItem)
                isSelected = False
                ' A failing IsSelected is logged and that option is treated as not selected, so
                ' one bad option does not stop the rest from being drawn.
                Try
                    isSelected = opt.IsSelected
                Catch ex As Exception
                    NorlaRia.Base.MessageForm.LogException(ex)
                End Try
                link.Text = opt.DisplayName
                If isSelected Then
                    SetLinkFont(link, FontStyle.Bold)
                    link.LinkColor = Color.Red
                    link.Cursor = Cursors.Default
                    ' If several options report being selected, all are shown bold and the last
                    ' one in link order is returned.
                    selected = opt
                Else
                    SetLinkFont(link, FontStyle.Regular)
                    link.LinkColor = NorlaRia.Base.CONSTS.LINK_COLOR
                    link.Cursor = Cursors.Hand
                End If
            Next
            Return selected
        End Function

        Private Sub SetLinkFont(ByVal link As LinkLabel, ByVal style As FontStyle)
            ' Each new Font is built from the current one. The replaced font is disposed unless it
            ' is the shared default font, which other controls still use.
            Dim oldFont As Font = link.Font
            link.Font = New Font(oldFont, style)
            If oldFont IsNot Control.DefaultFont Then
                oldFont.Dispose()
            End If
        End Sub

        Public Function HasUserChanged() As Boolean Implements IOptionPanel.HasUserChanged
            Return m_UserChanged
        End Function

        Public Sub ApplySelection() Implements IOptionPanel.ApplySelection
            ' Does nothing when no option was selected at the time Item was set.
            If m_InitialOption IsNot Nothing Then
                m_InitialOption.IsSelected = True
            End If
        End Sub
    End Class
End Namespace
