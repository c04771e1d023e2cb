Imports System.Threading

Public Class SettingCheckBox
    Implements Handler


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
                Me._sensor.IsSelected = MyClass.Checked
            Catch ex As System.Exception
                ErrorLogger.HandleException(ex)
            End Try
        End If
        Me._bIgnoreCheckedChangedEvent = False
    End Sub

    Private _sensor As ButtonStyle
    Public Property Setting() As ButtonStyle
        Get
            Return Me._sensor
        End Get
        Set(ByVal value As ButtonStyle)
            Me._sensor = value
            If Me._sensor Is Nothing Then Return

            Me.Enabled = Not ItemValidator.IsNull(Me._sensor)

            If Not Me._release Then
                RefreshValueFromSensor(Nothing)
            Else
                ThreadPool.QueueUserWorkItem(AddressOf RefreshValueFromSensor)
            End If

        End Set
    End Property

    Public Sub LoadFromSetting()
        Me._bIgnoreCheckedChangedEvent = True
        MyClass.Checked = Me._sensor.IsSelected
        Me._bIgnoreCheckedChangedEvent = False
    End Sub


    Private Sub RefreshValueFromSensor(ByVal pObj As Object)
        Me._bIgnoreCheckedChangedEvent = True
        Try
            If Not (Me._sensor.DisplayKey Is Nothing) Then Me.Text = Me._sensor.DisplayKey

            bValue = Me._sensor.IsSelected
            MyClass.Checked = bValue

            If String.IsNullOrEmpty(Me._sensor.Text) Then
                SettingCheckBox.oTooltip.SetToolTip(Me, Me._sensor.DisplayKey)
            Else
                SettingCheckBox.oTooltip.SetToolTip(Me, Me._sensor.Text)
            End If

            AddHandler Me.CheckedChanged, AddressOf OnCheckedChanged
        Catch ex As System.Exception
            ErrorLogger.DebugMessage(String.Format("The specified value from '{0}' cannot be dumped for the following reason: [{1}]", Me._sensor.DisplayKey, ex))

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

        HasChanges = Not (Me.bValue = Me._sensor.IsSelected)
    End Function

    Private Function Applyable() As Boolean Implements Handler.Applyable
        Return Me.HasChanges
    End Function

    Public Sub SaveToSetting()
        Me._sensor.IsSelected = bValue
    End Sub

    Public Sub LoadPath()
        If Me._sensor Is Nothing Then Return

        Me._bIgnoreCheckedChangedEvent = True
        MyClass.Checked = Me._sensor.IsSelected
        Me._bIgnoreCheckedChangedEvent = False
    End Sub

End Class
