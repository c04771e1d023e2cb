' Keeps a check box and a Contracts.IOption in step. Assigning Option enables the box unless the
' option is read-only, then loads it either inline or through the thread pool. LoadOption runs on
' the control's thread and records the loaded value as the baseline. User changes flow from
' CheckedChanged into the option, and IsModified and Restore compare against or write back that
' baseline.
Namespace FolderPicker
    ''' <summary>
    ''' Check box bound to a stored option.
    ''' </summary>
    Public Class BoundCheckBox
        Implements Contracts.IEditableControl

        Private _ToolTip As ToolTip
        Private _Option As Contracts.IOption
        Private _Changed As Boolean
        Private _Updating As Boolean
        Private _LoadAsync As Boolean
        Private _InitialValue As Boolean

        Public Sub New()
            InitializeComponent()
            MyBase.Height = 17
            Me.AutoSize = True
            _ToolTip = New ToolTip()
            Configuration.ControlRegistry.Register(Me)
            Me.BackColor = d.Palette.BackgroundColor
        End Sub

        Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            _Changed = True
            ' _Changed is set even for a nested call; _Updating stops a CheckedChanged raised
            ' while the option is being written from writing it again.
            If _Updating Then
                Return
            End If
            _Updating = True
            If _Option IsNot Nothing Then
                Try
                    _Option.Value = MyBase.Checked
                Catch ex As Exception
                    d.Dialogs.ShowError(ex)
                End Try
            End If
            _Updating = False
        End Sub

        Public Property [Option] As Contracts.IOption
            Get
                Return _Option
            End Get
            Set(ByVal value As Contracts.IOption)
                _Option = value
                If _Option IsNot Nothing Then
                    MyBase.Enabled = Not Contracts.Guards.IsReadOnly(_Option)
                    ' With LoadAsync and a handle to post to, the setter returns at once, and the
                    ' option is loaded once the queued work item posts back to the control's thread.
                    ' Before the handle exists there is no thread to post to, so it loads here.
                    If _LoadAsync AndAlso Me.IsHandleCreated Then
                        System.Threading.ThreadPool.QueueUserWorkItem(New System.Threading.WaitCallback(AddressOf LoadOption))
                        Return
                    End If
                    LoadOption(Nothing)
                End If
            End Set
        End Property

        Private Sub LoadOption(ByVal state As Object)
            ' Calls from the thread pool arrive off the UI thread, so LoadOption re-queues itself
            ' through BeginInvoke with the same state.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New System.Threading.WaitCallback(AddressOf LoadOption), New Object() {state})
                Return
            End If
            Try
                If _Option.Name IsNot Nothing Then
                    Me.Text = _Option.Name
                End If
                ' The handler is detached while Checked is loaded, so the load neither writes the
                ' value back nor marks the box as changed.
                RemoveHandler Me.CheckedChanged, AddressOf CheckBox_CheckedChanged
                _InitialValue = _Option.Value
                MyBase.Checked = _InitialValue
                If _Option.Description IsNot Nothing Then
                    _ToolTip.SetToolTip(Me, _Option.Description)
                End If
                AddHandler Me.CheckedChanged, AddressOf CheckBox_CheckedChanged
            Catch ex As Exception
                ' Any failure while loading is logged and leaves the box disabled.
                d.Dialogs.LogError(ex)
                MyBase.Enabled = False
            End Try
        End Sub

        Public Sub RefreshChecked()
            If _Option IsNot Nothing Then
                ' If the stored value differs, this raises CheckedChanged, which sets _Changed and
                ' writes the same value back.
                MyBase.Checked = _Option.Value
            End If
        End Sub

        Public Property LoadAsync As Boolean
            Get
                Return _LoadAsync
            End Get
            Set(ByVal value As Boolean)
                _LoadAsync = value
            End Set
        End Property

        Public Function IsModified() As Boolean Implements Contracts.IEditableControl.IsModified
            ' Both parts must hold, so toggling twice back to the loaded value reports False.
            ' _Changed survives a new Option, and that option's loaded value becomes the new
            ' baseline.
            Return _Changed AndAlso Not (_InitialValue = _Option.Value)
        End Function

        Public Sub Restore() Implements Contracts.IEditableControl.Restore
            ' Only the option is written; Checked keeps its state until RefreshChecked or a
            ' reload.
            _Option.Value = _InitialValue
        End Sub

    End Class
End Namespace
