' A checkbox bound to an IFlagSource. Assigning Source sets Enabled, then loads the title, checked
' state and tooltip, either at once or, with UseAsyncLoad, posted to the UI context. After
' loading, each user change is written straight to the source. IsChanged and Revert compare
' against the value read at load time.
Namespace App.Scanning
Public Class OptionCheckBox
    Inherits CheckBoxBase
    Implements IRevertable

    ''' <summary>
    ''' Read only inside the Source setter, so it must be set before Source to take effect.
    ''' </summary>
    Private _useAsyncLoad As Boolean = False
    Private _inProcess As Boolean = False
    ''' <summary>
    ''' Set by any CheckedChanged after loading, and it stays True even if the box is toggled back.
    ''' </summary>
    Private _clicked As Boolean
    Private _norlariaProperty As IFlagSource
    Private _savedValue As Boolean
    Private _toolTip As ToolTip

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Height = 17
        Me.AutoSize = True
        ' Add any initialization after the InitializeComponent() call.
        _toolTip = New ToolTip
        NorlaRiaGlobal.setFont(Me)
        Me.BackColor = NorlariaColorConstants.BackColor

    End Sub

    Private Sub chkBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        _clicked = True
        ' Guards against re-entry if SetEnabled causes Checked to change again while this handler
        ' runs.
        If _inProcess Then Return
        _inProcess = True
        If Not _norlariaProperty Is Nothing Then
            Try
                _norlariaProperty.SetEnabled(MyBase.Checked)
            Catch ex As Exception
                ErrorReporter.HandleException(ex)
            End Try
        End If
        _inProcess = False
    End Sub

    Public Property Source() As IFlagSource
        Get
            Return _norlariaProperty
        End Get
        Set(ByVal value As IFlagSource)
            _norlariaProperty = value
            If Not _norlariaProperty Is Nothing Then
                MyBase.Enabled = Not NorlaRiaItemUtil.IsAdmin(_norlariaProperty)
                If _useAsyncLoad AndAlso TypeOf System.Threading.SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
                    ' With async load, LoadProperty is posted to the UI thread's context and runs
                    ' after the current message, so Text, Checked and the tooltip stay on that thread.
                    ' With no such context it runs here.
                    System.Threading.SynchronizationContext.Current.Post(AddressOf LoadProperty, Nothing)
                Else
                    LoadProperty(Nothing)
                End If
            End If
        End Set
    End Property

    Public Sub RefreshChecked()
        ' The handler is attached at this point, so a changed value fires chkBox_CheckedChanged,
        ' which writes the same value back to the source and sets _clicked.
        MyBase.Checked = _norlariaProperty.IsEnabled()
    End Sub

    Private Sub LoadProperty(ByVal state As Object)
        Try
            If Not _norlariaProperty.GetTitle() Is Nothing Then
                Me.Text = _norlariaProperty.GetTitle()
            End If
            ' The handler is detached while Checked is set from the source, so loading neither
            ' writes back to the source nor sets _clicked. RemoveHandler does nothing when the
            ' handler was not attached.
            RemoveHandler MyBase.CheckedChanged, AddressOf chkBox_CheckedChanged
            _savedValue = _norlariaProperty.IsEnabled()
            MyBase.Checked = _savedValue
            If Not _norlariaProperty.GetTooltip() Is Nothing Then
                _toolTip.SetToolTip(Me, _norlariaProperty.GetTooltip())
            End If
            AddHandler MyBase.CheckedChanged, AddressOf chkBox_CheckedChanged
        Catch ex As Exception
            ErrorReporter.HandleException(String.Format(ResourceText.LoadErrorFormat(), _norlariaProperty.GetTitle(), ex))
            ' On failure the handler stays detached and the box is disabled, so it cannot write to
            ' the source.
            MyBase.Enabled = False
        End Try

    End Sub

    Public Property UseAsyncLoad() As Boolean
        Get
            Return _useAsyncLoad
        End Get
        Set(ByVal value As Boolean)
            _useAsyncLoad = value
        End Set
    End Property


    Public Function IsChanged() As Boolean Implements IRevertable.IsChanged
        ' Example: the box loaded True and the user unchecks it, so the source holds False and
        ' this returns True; checking it again makes the source True and this returns False.
        Return _clicked AndAlso Not _savedValue = _norlariaProperty.IsEnabled()
    End Function

    Public Sub Revert() Implements IRevertable.Revert
        ' Only the source is reset; Checked keeps the user's value until RefreshChecked re-reads
        ' it.
        _norlariaProperty.SetEnabled(_savedValue)
    End Sub

End Class
End Namespace
