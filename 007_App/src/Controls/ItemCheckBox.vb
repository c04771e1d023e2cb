' Binds a check box to a single option item: it shows the item's name, value and description and
' writes each toggle back to the item. SetItem loads these either synchronously or on a
' thread-pool thread whose result is posted to the UI thread. ApplyValue attaches the write-back
' handler only after the loaded value is in place. The value applied at load is kept as the
' baseline for IsModified and Restore.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports NorlaRia.Interfaces
Imports NorlaRia.Basic.UC
Imports Forms
Imports Localization

Namespace Controls
Public Class ItemCheckBox
Inherits DevExpress.XtraEditors.CheckEdit
Implements IItemControl
#Region "Properties"
  Dim pButtonStyle As System.Windows.Forms.FlatStyle
  Public Function GetButtonStyle() As System.Windows.Forms.FlatStyle
    GetButtonStyle = pButtonStyle
  End Function
  Public Sub SetButtonStyle(ByVal Value As System.Windows.Forms.FlatStyle)
    pButtonStyle = Value
  End Sub

  Dim pValidateOnChange As Boolean
  Public Function GetValidateOnChange() As Boolean
    GetValidateOnChange = pValidateOnChange
  End Function
  Public Sub SetValidateOnChange(ByVal Value As Boolean)
    pValidateOnChange = Value
  End Sub
#End Region
  Private pToolTip As ToolTip
  Public Sub New()
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call
    Me.Height = 17
    Me.AutoSize = True

    pToolTip = New ToolTip
    ControlSetup.InitializeForm(Me)
    Me.BackColor = AppColors.VLightColor
    Properties.LookAndFeel.SkinName = ResourceText.SkinName()
    Properties.LookAndFeel.UseDefaultLookAndFeel = False
  End Sub
  Dim pDoesNotUpdate As Boolean
  ''' <summary>
  ''' pDoesNotUpdate blocks re-entry: if writing the item raises CheckedChanged again, the nested
  ''' call only marks the control modified. The flag is cleared after the Try, so a failed write
  ''' does not leave it set.
  ''' </summary>
  Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    pControlWasChanged = True
    If pDoesNotUpdate Then
      Exit Sub
    End If

    pDoesNotUpdate = True
    If pIsValue IsNot Nothing Then
      Try
        pIsValue.Value = Me.Checked
      Catch ex As Exception
        ErrorReporter.WriteLog(ex)
      End Try
    End If
    pDoesNotUpdate = False
  End Sub
#Region "Grantee"
  Private pIsValue As OptionBase
  Public Function GetItem() As OptionBase
    GetItem = pIsValue
  End Function
  Public Sub SetItem(ByVal Value As OptionBase)
    pIsValue = Value

    If pIsValue IsNot Nothing Then
      Me.Enabled = Not ItemHelpers.IsReadOnly(pIsValue)

      ' With background load and a UI context to post to, LoadValue reads the item on a
      ' thread-pool thread and posts the result back; otherwise it runs here, before SetItem returns.
      If pIsLoadAsync AndAlso TypeOf Threading.SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
        Threading.ThreadPool.QueueUserWorkItem(AddressOf LoadValue, Threading.SynchronizationContext.Current)
      Else
        LoadValue(Nothing)
      End If
    End If
  End Sub
  ''' <summary>
  ''' Reads the name, value and description on the calling thread. When a context is passed, the
  ''' results, or a failure that disables the control, are posted back to it.
  ''' </summary>
  Private Sub LoadValue(ByVal state As Object)
    Dim ui As Threading.SynchronizationContext = TryCast(state, Threading.SynchronizationContext)
    Try
      Dim name As String = pIsValue.Name
      Dim tmp As Boolean = pIsValue.Value
      Dim description As String = pIsValue.Description
      If ui IsNot Nothing Then
        ui.Post(AddressOf ApplyValue, New Object() {name, tmp, description})
      Else
        ApplyValue(New Object() {name, tmp, description})
      End If

    Catch ex As Exception
      ErrorReporter.WriteLog(ex)
      If ui IsNot Nothing Then
        ui.Post(AddressOf DisableControl, Nothing)
      Else
        DisableControl(Nothing)
      End If
    End Try
  End Sub
  Private Sub ApplyValue(ByVal state As Object)
    Dim values As Object() = CType(state, Object())
    If values(0) IsNot Nothing Then
      Me.Text = CStr(values(0))
    End If

    Dim tmp As Boolean = CBool(values(1))
    ' The handler is removed while Checked is set, so loading neither writes the value back nor
    ' marks the control modified. Removing and then adding keeps a single subscription across
    ' repeated loads.
    RemoveHandler CheckedChanged, AddressOf OnValueChanged
    Checked = tmp
    pPrevValue = tmp

    If values(2) IsNot Nothing Then
      pToolTip.SetToolTip(Me, CStr(values(2)))
    End If
    AddHandler CheckedChanged, AddressOf OnValueChanged
  End Sub
  Private Sub DisableControl(ByVal state As Object)
    Me.Enabled = False
  End Sub

  ''' <summary>
  ''' With the handler attached, a changed Checked value runs OnValueChanged, which writes the same
  ''' value back and marks the control modified.
  ''' </summary>
  Public Sub RefreshFromItem()
    If pIsValue IsNot Nothing Then
      Checked = CBool(pIsValue.Value)
    End If
  End Sub
#End Region
#Region "Load async"
  Dim pIsLoadAsync As Boolean
  Public Function GetUseBackgroundLoad() As Boolean
    GetUseBackgroundLoad = pIsLoadAsync
  End Function
  Public Sub SetUseBackgroundLoad(ByVal Value As Boolean)
    pIsLoadAsync = Value
  End Sub
#End Region
#Region "IsModified"
  Dim pControlWasChanged As Boolean
  Dim pPrevValue As Boolean
  Public Function IsModified() As Boolean Implements IItemControl.IsModified
    ' Needs both a user change and a value that differs from the load-time one: an item loaded as
    ' True and toggled twice gives False.
    IsModified = pControlWasChanged AndAlso Not pPrevValue = pIsValue.Value
  End Function
  Public Sub Restore() Implements IItemControl.Restore
    ' Writes the baseline to the item only; the box's Checked state is left as it is.
    pIsValue.Value = pPrevValue
  End Sub
#End Region

End Class
End Namespace
