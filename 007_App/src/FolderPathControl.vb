Public Class FolderPathControl
    Implements IRestorable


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
            Using dlgFind As New FolderBrowserDialog()

            dlgFind.SelectedPath = SelectedPath
            dlgFind.ShowNewFolderButton = True
            dlgFind.Description = LabelText

            If dlgFind.ShowDialog() <> DialogResult.OK Then Return

            Me._bReadBack = True
            If Not (Me._sensor Is Nothing) Then Me._sensor.Value = dlgFind.SelectedPath

            SelectedPath = dlgFind.SelectedPath
            End Using


        Catch ex As System.Exception
            ErrorLogger.HandleException(ex)
        End Try
    End Sub
    Private _sensor As IFolderTweaker
    Public WriteOnly Property Model() As IFolderTweaker
        Set(ByVal value As IFolderTweaker)
            Me._sensor = value
            If value Is Nothing Then Return
            Me.Enabled = Not VistaOnlyAttribute.IsDisabled(Me._sensor)
            Try
                Me.LabelText = Me._sensor.Name
                Dim spath As String = Me._sensor.Value
                Me.SelectedPath = spath
                Me._nReadBack = spath
                Me._ToolTips.SetToolTip(Me, Me._sensor.Description)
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

    Private Function Applyable() As Boolean Implements IRestorable.IsModified
        Return Me.IsDirty
    End Function

    Public Sub SavePath() Implements IRestorable.Restore
        Me._sensor.Value = Me._nReadBack
    End Sub

    Public Sub LoadPath() Implements IRestorable.RefreshValue
        If Me._sensor Is Nothing Then Return

        SelectedPath = Me._sensor.Value
    End Sub

End Class
