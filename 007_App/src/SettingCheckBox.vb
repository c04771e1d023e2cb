Imports System.Threading

Public Class SettingCheckBox
    Implements IRestorable


    Sub New()

        InitializeComponent()

        Me.Height = 17
        Me.AutoSize = True

        CallbackRegistry.Register(Me)

        Me.BackColor = Theme.ColorOptionPanel
    End Sub

    Private Shared ReadOnly oTooltip As New ToolTip

    Private _bIgnoreCheckedChangedEvent As Boolean
    Private Sub OnCheckedChanged(ByVal pSender As Object, ByVal pArgs As EventArgs)
        If Me._bIgnoreCheckedChangedEvent Then Return
        Me._bIgnoreCheckedChangedEvent = True
        If Not (Me._sensor Is Nothing) Then
            Me._bIgnoreStartUp = True
            Try
                Me._sensor.Value = MyClass.Checked
            Catch ex As System.Exception
                ErrorLogger.HandleException(ex)
            End Try
        End If
        Me._bIgnoreCheckedChangedEvent = False
    End Sub

    Private _sensor As IBooleanTweaker
    Public Property Setting() As IBooleanTweaker
        Get
            Return Me._sensor
        End Get
        Set(ByVal value As IBooleanTweaker)
            Me._sensor = value
            If Me._sensor Is Nothing Then Return

            Me.Enabled = Not VistaOnlyAttribute.IsDisabled(Me._sensor)

            If Not Me._release OrElse Not Me.IsHandleCreated Then
                RefreshValueFromSensor(Nothing)
            Else
                ThreadPool.QueueUserWorkItem(AddressOf RefreshValueFromSensor)
            End If

        End Set
    End Property

    Public Sub LoadFromSetting()
        Me._bIgnoreCheckedChangedEvent = True
        MyClass.Checked = Me._sensor.Value
        Me._bIgnoreCheckedChangedEvent = False
    End Sub


    Private Sub RefreshValueFromSensor(ByVal pObj As Object)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New WaitCallback(AddressOf RefreshValueFromSensor), New Object() {pObj})
            Return
        End If
        Me._bIgnoreCheckedChangedEvent = True
        Try
            If Not (Me._sensor.Name Is Nothing) Then Me.Text = Me._sensor.Name

            bValue = Me._sensor.Value
            MyClass.Checked = bValue

            If String.IsNullOrEmpty(Me._sensor.Description) Then
                SettingCheckBox.oTooltip.SetToolTip(Me, Me._sensor.Name)
            Else
                SettingCheckBox.oTooltip.SetToolTip(Me, Me._sensor.Description)
            End If

            RemoveHandler Me.CheckedChanged, AddressOf OnCheckedChanged
            AddHandler Me.CheckedChanged, AddressOf OnCheckedChanged
        Catch ex As System.Exception
            ErrorLogger.DebugMessage(String.Format("The specified value from '{0}' cannot be dumped for the following reason: [{1}]", Me._sensor.Name, ex))

            Me.Enabled = False

        End Try
        Me._bIgnoreCheckedChangedEvent = False
    End Sub


    Private _release As Boolean
    Public WriteOnly Property IsLoading() As Boolean
        Set(ByVal value As Boolean)
            Me._release = value
        End Set
    End Property

    Private bValue As Boolean
    Private _bIgnoreStartUp As Boolean

    Public Function HasChanges() As Boolean
        If Not Me._bIgnoreStartUp Then Return False

        HasChanges = Not (Me.bValue = Me._sensor.Value)
    End Function

    Private Function Applyable() As Boolean Implements IRestorable.IsModified
        Return Me.HasChanges
    End Function

    Public Sub SaveToSetting() Implements IRestorable.Restore
        Me._sensor.Value = bValue
    End Sub

    Public Sub LoadPath() Implements IRestorable.RefreshValue
        If Me._sensor Is Nothing Then Return

        Me._bIgnoreCheckedChangedEvent = True
        MyClass.Checked = Me._sensor.Value
        Me._bIgnoreCheckedChangedEvent = False
    End Sub

End Class
