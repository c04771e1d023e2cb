' Shows the options of a Contracts.OptionGroup as links and draws any option whose Value is True
' in bold red. Setting Group rebuilds the links, tags each with its option, and remembers the
' option selected at that moment for Restore. A click sets only the clicked option to True and
' then restyles every link from the values read back. Any other option turns off only if the
' options do so themselves.
Namespace FolderPicker
    ''' <summary>
    ''' Group of mutually exclusive items shown as links.
    ''' </summary>
    Public Class ChoiceListPanel
        Implements Contracts.IEditableControl

        Dim _Modified As Boolean = False

        Sub New()
            InitializeComponent()
            Me.DoubleBuffered = True
            _LinksList = New List(Of LinkLabel)()
            Configuration.ControlRegistry.Register(Me)
        End Sub
        ''' <summary>
        ''' List of item links.
        ''' </summary>
        Private _LinksList As List(Of LinkLabel)

        ''' <summary>
        ''' Holds the option that was True when Group was last set; it is Nothing when no option was
        ''' True or Group is Nothing.
        ''' </summary>
        Private _ValueForAllDefault As Contracts.IOption
        Private _SystemToolTip As New ToolTip

        ''' <summary>
        ''' Set group of items.
        ''' </summary>
        Public Property Group As Contracts.OptionGroup
            Get
                Return _Items
            End Get
            Set(ByVal value As Contracts.OptionGroup)
                Try
                    _Label.Text = Nothing
                    Me._Items = value
                    For Each old_Link In _LinksList
                        _SystemToolTip.SetToolTip(old_Link, Nothing)
                        old_Link.Dispose()
                    Next
                    _LinksList.Clear()

                    If Me._Items IsNot Nothing Then
                        Me.Enabled = Not Contracts.Guards.IsReadOnly(Me._Items)
                        _Label.Text = Me._Items.Name
                        For Each value_Item In Me._Items.Values
                            Dim link_Item = New LinkLabel()
                            link_Item.AutoSize = True
                            link_Item.LinkColor = d.Palette.LinkColor
                            link_Item.Tag = value_Item
                            _SystemToolTip.SetToolTip(link_Item, value_Item.Description)
                            AddHandler link_Item.LinkClicked, AddressOf ValueLabel_LinkClicked
                            _LinksList.Add(link_Item)
                        Next
                        ' The unselect item shows only for an empty group; with three options it
                        ' is hidden and sits ahead of the three links in the panel.
                        _UnselectAllItem.Visible = (Me._Items.Values.Length = 0)
                        _ValuesPanel.Visible = True
                        ' ApplyLinkStyle also sets the link text. It runs before the links join
                        ' the panel, so they have no Parent and SetLinkFont keeps their old fonts
                        ' undisposed.
                        _ValueForAllDefault = ApplyLinkStyle()
                        _ValuesPanel.Controls.Clear()
                        _ValuesPanel.Controls.Add(_UnselectAllItem)
                        _ValuesPanel.Controls.AddRange(_LinksList.ToArray())
                    Else
                        _ValueForAllDefault = Nothing
                        _ValuesPanel.Controls.Add(_UnselectAllItem)
                        _ValuesPanel.Visible = True
                        _UnselectAllItem.Visible = True
                    End If
                Catch ex As Exception
                    d.Dialogs.ShowError(ex)
                End Try
            End Set
        End Property

        Private _Items As Contracts.OptionGroup

        Public ReadOnly Property CheckedOption As Contracts.IOption
            Get
                ' Returns the first option in group order whose Value is True, or Nothing. Group
                ' must be set, since its Values are read directly.
                For Each v In Group.Values
                    If v.Value Then
                        Return v
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Private Sub ValueLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                _Modified = True
                Dim targetValue = DirectCast(DirectCast(sender, LinkLabel).Tag, Contracts.IOption)
                targetValue.Value = True
                ApplyLinkStyle()
            Catch ex As Exception
                d.Dialogs.ShowError(ex)
            End Try
        End Sub
        Private Function ApplyLinkStyle() As Contracts.IOption
            Dim valueForAllDefault As Contracts.IOption = Nothing

            ' A read that throws is logged and counts as False. When several options report True,
            ' all are bold and the last is returned: for A, B, C with A and C True, C is returned.
            For Each l In _LinksList
                Dim value = DirectCast(l.Tag, Contracts.IOption)
                Dim valueOfCheckBox As Boolean = False
                Try
                    valueOfCheckBox = value.Value
                Catch ex As Exception
                    d.Dialogs.LogError(ex)
                End Try
                l.Text = value.Name

                If valueOfCheckBox Then
                    SetLinkFont(l, System.Drawing.FontStyle.Bold)
                    l.LinkColor = Color.Red
                    l.Cursor = Cursors.Default
                    valueForAllDefault = value
                Else
                    SetLinkFont(l, FontStyle.Regular)
                    l.LinkColor = d.Palette.LinkColor
                    l.Cursor = Cursors.Hand
                End If

            Next

            Return valueForAllDefault
        End Function

        Private Shared Sub SetLinkFont(ByVal l As LinkLabel, ByVal style As System.Drawing.FontStyle)
            If l.Font.Style = style Then Return
            Dim oldFont As System.Drawing.Font = l.Font
            l.Font = New System.Drawing.Font(oldFont, style)
            ' The old font is disposed only if the link has a parent and did not share that
            ' parent's font object, which would still be in use.
            If l.Parent IsNot Nothing AndAlso oldFont IsNot l.Parent.Font Then oldFont.Dispose()
        End Sub


        Public Function IsModified() As Boolean Implements Contracts.IEditableControl.IsModified
            ' Set on every click, even one on the selected link; assigning Group does not clear
            ' it.
            Return _Modified
        End Function

        Public Sub Restore() Implements Contracts.IEditableControl.Restore
            ' Reselects the baseline without restyling the links; with no baseline it does
            ' nothing.
            If _ValueForAllDefault IsNot Nothing Then
                _ValueForAllDefault.Value = True
            End If
        End Sub

    End Class

End Namespace
