' A user control that shows one clickable number link for each value in an interval selector's
' range, from MinVal up to MaxVal in steps of Step, and highlights the link closest to the
' selector's current value. Assigning Source builds the links and records the starting value.
' Clicking a link writes its number back to the selector and marks the panel as changed. Through
' the restore interface, callers can check whether a click happened, put the recorded starting
' value back, or redo the highlighting after the value changes elsewhere. Errors are logged
' instead of thrown.
Partial Public Class LinkListPanel2
    Inherits System.Windows.Forms.UserControl
    Implements IRestorable


#Region "Поля"

    ''' <summary>
    '''     Объект настройки
    ''' </summary>
    Private _source As IIntervalSelecter

    ''' <summary>
    '''     Список лэйблов
    ''' </summary>
    Private _linkLabels As List(Of System.Windows.Forms.LinkLabel)

    ''' <summary>
    '''     Настройка
    ''' </summary>
    Private _initialOption As Integer

    ''' <summary>
    ''' Set by any link click and never cleared here, so it is reported as the modified flag.
    ''' </summary>
    Private _changed As Boolean

#End Region

#Region "Конструктор"

    Public Sub New()

        Me.InitializeComponent()

        Me.BackColor = System.Drawing.Color.Transparent
        Me.ForeColor = Theme.TextColor

        Me._linkLabels = New List(Of System.Windows.Forms.LinkLabel)


        CallbackRegistry.Register(Me)

    End Sub

#End Region

#Region "Свойства"

    ''' <summary>
    '''     Объект настройки
    ''' </summary>
    Public WriteOnly Property Source() As IIntervalSelecter
        Set(ByVal value As IIntervalSelecter)

            Try
                ' Cleared first so that a null Source leaves the title empty.
                Me.Title.Text = Nothing
                Me._source = value
                Dim m As Integer

                ' One tooltip instance serves every link made in this call, and each link shows
                ' the selector's description.
                Dim li_ToolTip As New ToolTip()
                If Not _source Is Nothing Then
                    Me.Enabled = Not VistaOnlyAttribute.IsDisabled(_source)
                    ' Records the value from before any click, so that Restore can return to it.
                    Me.UpdateCurrentState(_source)
                    Me.Title.Text = _source.Name


                    m = _source.MinVal

                    ' Example: MinVal 0, MaxVal 10 and Step 5 give links 0, 5 and 10, because
                    ' MaxVal is included when the loop reaches it exactly.
                    While m <= _source.MaxVal
                        Dim LinkLabel As New System.Windows.Forms.LinkLabel()
                        LinkLabel.LinkColor = Theme.LinkColor
                        LinkLabel.AutoSize = True
                        ' The number is kept in Tag, and the click handler and the highlighting
                        ' read it from there, not from Text.
                        LinkLabel.Tag = m


                        LinkLabel.Text = m.ToString()
                        AddHandler LinkLabel.LinkClicked, AddressOf Me.LinkLabel_LinkClicked
                        li_ToolTip.SetToolTip(LinkLabel, _source.Description)
                        Me._linkLabels.Add(LinkLabel)
                        Me.ViewLine.Controls.Add(LinkLabel)
                        m = m + _source.Step

                    End While

                    ' Highlights the link that matches the current value once all links exist.
                    Me.ChooseOption()

                End If

            Catch ex As Exception
                ErrorLogger.Log(ex)

            End Try

        End Set

    End Property

    Private Sub UpdateCurrentState(ByVal options As IIntervalSelecter)
        Try
            _initialOption = options.Value

        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

#End Region

#Region "Коллекции"

    Private Sub LinkLabel_LinkClicked(ByVal objj_Sender As Object, ByVal k_LinkClickedEventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Me._changed = True
            Me._source.Value = CInt(CType(objj_Sender, System.Windows.Forms.LinkLabel).Tag)
            ' выделяем текущую ссылку
            Me.ChooseOption()
        Catch ex As Exception
            ErrorLogger.Report(ex)
        End Try
    End Sub


    ''' <summary>
    '''     Выделение текущих ссылок
    ''' </summary>
    Private Sub ChooseOption()
        Dim li_LinkLabel As System.Windows.Forms.LinkLabel
        Dim li_Current As Integer


        Try
            li_Current = Me._source.Value

            For Each li_LinkLabel In Me._linkLabels

                li_LinkLabel.Text = li_LinkLabel.Tag.ToString()

                ' A link is current when the value lies within half a step of its number, with the
                ' upper boundary included. With Step 10, links 0 and 10, and value 5: against 0,
                ' |5-0|=5 is not under 5, but 5-0 equals 5, so 0 is selected; against 10, the
                ' difference is -5, so 10 is not. Integer division makes half of Step 1 equal 0,
                ' so only an exact match is selected.
                If Math.Abs(li_Current - Convert.ToInt32(li_LinkLabel.Tag)) < Me._source.Step \ 2 OrElse li_Current - Convert.ToInt32(li_LinkLabel.Tag) = Me._source.Step \ 2 Then
                    With li_LinkLabel
                        ' The current link is shown in bold red with an arrow cursor, and every
                        ' other link goes back to regular theme styling.
                        .Font = New System.Drawing.Font(.Font, System.Drawing.FontStyle.Bold)
                        .LinkColor = System.Drawing.Color.Red
                        .Cursor = System.Windows.Forms.Cursors.Default
                    End With

                Else
                    With li_LinkLabel
                        .Font = New System.Drawing.Font(.Font, System.Drawing.FontStyle.Regular)
                        .LinkColor = Theme.LinkColor
                        .Cursor = System.Windows.Forms.Cursors.Hand
                    End With

                End If
            Next

        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub


#End Region

#Region "Методы"

    Public Function IsChanged() As Boolean Implements IRestorable.IsModified
        ' True once any link has been clicked since construction.
        Return Me._changed

    End Function

    Public Sub CommitSelection() Implements IRestorable.Restore
        ' Writes back the value recorded when Source was assigned. It does not clear the changed
        ' flag or redo the highlighting.
        Me._source.Value = Me._initialOption

    End Sub

    ''' <summary>
    '''     Обновить состояние
    ''' </summary>
    Public Sub RefreshLinks() Implements IRestorable.RefreshValue
        ' Redoes the highlighting against the selector's current value, for changes made outside
        ' this panel.
        Me.ChooseOption()
    End Sub

#End Region

End Class
