Public Class FolderPathControl
    Implements Handler


    Public Sub New()
        InitializeComponent()

        Me._ToolTips = New ToolTip

        Me._value.LinkColor = Theme.ColorMain

        CallbackRegistry.Register(Me)

    End Sub

    Public Property LabelText() As String
        Get
            Return Me._label.Text
        End Get
        Set(ByVal value As String)
            Me._label.Text = value
        End Set
    End Property
    Private _path As String
    Public Property SelectedPath() As String
        Get
            Return Me._path
        End Get
        Set(ByVal value As String)
            Me._path = value
            If Not (Me._path Is Nothing) AndAlso Me._path.Trim.Length <> 0 Then
                Me._value.Text = value
            Else
                Me._value.Text = Decode("", 7)
            End If
        End Set
    End Property
    Private Sub OnValueClicked(ByVal pSender As Object, ByVal pArgs As LinkLabelLinkClickedEventArgs)
        Try
            Dim dlgFind As New FolderBrowserDialog()

            dlgFind.SelectedPath = SelectedPath
            dlgFind.ShowNewFolderButton = True
            dlgFind.Description = LabelText

            If dlgFind.ShowDialog() <> DialogResult.OK Then Return

            Me._bReadBack = True
            If Not (Me._sensor Is Nothing) Then Me._sensor.SetPath(dlgFind.SelectedPath)

            SelectedPath = dlgFind.SelectedPath


        Catch ex As System.Exception
            ErrorLogger.HandleException(ex)
        End Try
    End Sub
    Private _sensor As FormSource
    Public WriteOnly Property Model() As FormSource
        Set(ByVal value As FormSource)
            Me._sensor = value
            If value Is Nothing Then Return
            Me.Enabled = Not ItemValidator.IsNull(Me._sensor)
            Try
                Me.LabelText = Me._sensor.GetDescriptor
                Dim spath As String = Me._sensor.GetPath
                Me.SelectedPath = spath
                Me._nReadBack = spath
                Me._ToolTips.SetToolTip(Me, Me._sensor.GetDescription)
            Catch ex As System.Exception
                ErrorLogger.HandleException(ex)
            End Try
        End Set
    End Property
    Private _tooltips As ToolTip
    Private _nReadBack As String
    Private _bReadBack As Boolean
    Public Function IsDirty() As Boolean
        Return Me._bReadBack
    End Function

    Private Function Applyable() As Boolean Implements Handler.Applyable
        Return Me.IsDirty
    End Function

    Public Sub SavePath()
        Me._sensor.SetPath(Me._nReadBack)
    End Sub

    Public Sub LoadPath()
        If Me._sensor Is Nothing Then Return

        SelectedPath = Me._sensor.GetPath
    End Sub

End Class
