' Presents a Contracts.IRange as one link per step from MinVal to MaxVal and highlights the links
' near the current value. Setting Range tears down the previous links, captures the range's value
' as the baseline for Restore, and builds and styles new links. Clicking a link writes its number
' to the range and restyles. Setup errors are only logged, while click errors are shown.
Namespace FolderPicker
    ''' <summary>
    ''' Numeric range shown as a row of value links.
    ''' </summary>
    Public Class RangeSelector
        Implements Contracts.IEditableControl

        Dim _Modified As Boolean

        Sub New()
            InitializeComponent()
            Me.BackColor = System.Drawing.Color.Transparent
            Me.ForeColor = d.Palette.TextColor
            _LinksList = New List(Of LinkLabel)()
            Configuration.ControlRegistry.Register(Me)
        End Sub

        Private _LinksList As List(Of LinkLabel)
        Private _Range As Contracts.IRange
        Private _InitialValue As Integer

        ''' <summary>
        ''' Set range of values.
        ''' </summary>
        Public Property Range As Contracts.IRange
            Get
                Return _Range
            End Get
            Set(ByVal value As Contracts.IRange)
                Try
                    _Label.Text = Nothing
                    For Each oldLink In _LinksList
                        RemoveHandler oldLink.LinkClicked, AddressOf ValueLabel_LinkClicked
                        _ValuesPanel.Controls.Remove(oldLink)
                        oldLink.Dispose()
                    Next
                    _LinksList.Clear()
                    Me._Range = value
                    ' A new ToolTip is created on each assignment, and all links of the range
                    ' share it, with the range's Description as text.
                    Dim toolTip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip()
                    If Me._Range IsNot Nothing Then
                        Me.Enabled = Not Contracts.Guards.IsReadOnly(Me._Range)
                        ' If reading the value throws, the error is logged and _InitialValue keeps
                        ' its earlier value.
                        StoreInitialValue(Me._Range)
                        _Label.Text = Me._Range.Name
                        ' Values run from MinVal up to MaxVal inclusive in steps of Step: MinVal
                        ' 0, MaxVal 10, Step 5 gives links 0, 5 and 10, and MaxVal 12 would still
                        ' stop at 10.
                        Dim index As Integer = Me._Range.MinVal
                        Do While index <= Me._Range.MaxVal
                            Dim link_Item = New LinkLabel()
                            link_Item.LinkColor = d.Palette.LinkColor
                            link_Item.AutoSize = True
                            link_Item.Tag = index
                            link_Item.Text = index.ToString()
                            AddHandler link_Item.LinkClicked, AddressOf ValueLabel_LinkClicked
                            toolTip.SetToolTip(link_Item, Me._Range.Description)
                            _LinksList.Add(link_Item)
                            _ValuesPanel.Controls.Add(link_Item)
                            index += Me._Range.Step
                        Loop
                        ' The links are already on the panel here, so SetLinkFont may dispose
                        ' their replaced fonts.
                        ApplyLinkStyle()
                    End If
                Catch ex As Exception
                    d.Dialogs.LogError(ex)
                End Try
            End Set
        End Property

        Private Sub StoreInitialValue(ByVal range As Contracts.IRange)
            Try
                _InitialValue = range.Value
            Catch ex As Exception
                d.Dialogs.LogError(ex)
            End Try
        End Sub

        Private Sub ValueLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                _Modified = True
                _Range.Value = CInt(DirectCast(sender, LinkLabel).Tag)
                ApplyLinkStyle()
            Catch ex As Exception
                d.Dialogs.ShowError(ex)
            End Try
        End Sub

        Private Sub ApplyLinkStyle()
            Try
                Dim currentValue As Integer = _Range.Value
                For Each l In _LinksList
                    l.Text = l.Tag.ToString()
                    ' A link is highlighted when it is less than one Step from the value. With
                    ' links 0, 5, 10 and Step 5, a value of 5 highlights only 5, while 7
                    ' highlights both 5 and 10, since 2 and 3 are under 5.
                    If Math.Abs(currentValue - Convert.ToInt32(l.Tag)) < _Range.Step Then
                        SetLinkFont(l, System.Drawing.FontStyle.Bold)
                        l.LinkColor = Color.Red
                        l.Cursor = Cursors.Default
                    Else
                        SetLinkFont(l, FontStyle.Regular)
                        l.LinkColor = d.Palette.LinkColor
                        l.Cursor = Cursors.Hand
                    End If
                Next
            Catch ex As Exception
                d.Dialogs.LogError(ex)
            End Try
        End Sub

        Private Shared Sub SetLinkFont(ByVal l As LinkLabel, ByVal style As System.Drawing.FontStyle)
            If l.Font.Style = style Then Return
            Dim oldFont As System.Drawing.Font = l.Font
            l.Font = New System.Drawing.Font(oldFont, style)
            If l.Parent IsNot Nothing AndAlso oldFont IsNot l.Parent.Font Then oldFont.Dispose()
        End Sub

        Public Function IsModified() As Boolean Implements Contracts.IEditableControl.IsModified
            ' Set by any click, even one on the current value; assigning Range does not clear it.
            Return _Modified
        End Function

        Public Sub Restore() Implements Contracts.IEditableControl.Restore
            ' Writes the value captured when Range was set, without restyling the links; Range
            ' must not be Nothing.
            _Range.Value = _InitialValue
        End Sub

    End Class
End Namespace
