Imports System.Windows.Forms
Imports System.Threading
Imports NorlaRia.Base

Namespace RegistryCleanup
''' <summary>
''' CheckBox as option panel
''' </summary>
''' <remarks></remarks>
Partial Public Class ScanCheckBox
    Implements IOptionPanel

    Private m_item As IScanItem
    Private m_deferLoad As Boolean
    Private m_toolTip As ToolTip
    Private m_initValue As Boolean
    Private m_hasChanges As Boolean
    Private m_init As Boolean

    Public Sub New()
        Me.InitializeComponent()
        Me.Height = 17
        Me.AutoSize = True
        Me.m_toolTip = New ToolTip
        ThemeApplier.Apply(Me)
        Me.BackColor = CONSTS.MAIN_BACK_COLOR
    End Sub

    Private Sub CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_hasChanges = True
        ' Guards re-entry if writing the item value changes Checked again, so the item is written
        ' once per change.
        If m_init Then Return
        m_init = True
        If Not m_item Is Nothing Then
            Try
                m_item.Value = Me.Checked
            Catch ex As Exception
                MessageForm.ShowException(ex)
            End Try
        End If
        m_init = False
    End Sub

    Public Property Item() As IScanItem
        Get
            Return m_item
        End Get
        Set(ByVal value As IScanItem)
            m_item = value
            If Not m_item Is Nothing Then
                Me.Enabled = Not ItemStatus.IsForbidden(m_item)
                ' With DeferLoad and a handle to post to, the item is read once the queued work
                ' item posts back to the control's thread; otherwise it is read synchronously
                ' inside the setter.
                If m_deferLoad AndAlso Me.IsHandleCreated Then
                    Call ThreadPool.QueueUserWorkItem(AddressOf RunAsync)
                Else
                    RunAsync(Nothing)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reload value. Used for other options changed value
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Sub Refresh()
        Me.Checked = m_item.Value
    End Sub

    Private Sub RunAsync(ByVal state As Object)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New WaitCallback(AddressOf RunAsync), state)
            Return
        End If
        Try

            If (m_item.Title) Is Nothing = False Then
                Me.Text = m_item.Title
            End If
            RemoveHandler CheckedChanged, AddressOf CheckBox_CheckedChanged
            m_initValue = m_item.Value
            ' The handler is attached only after this initial assignment, so loading never counts
            ' as a change or writes back to the item.
            Me.Checked = m_initValue
            If (m_item.Description Is Nothing = False) Then
                m_toolTip.SetToolTip(Me, m_item.Description)
            End If
            AddHandler CheckedChanged, AddressOf CheckBox_CheckedChanged
        Catch ex As Exception
            ' On failure the handler is never attached, so later changes to Checked do not reach
            ' the item.
            MessageForm.LogMessage(String.Format(ResourceStrings.ItemLoadErrorFormat(), Me.m_item.Title, ex.ToString))
            Enabled = False
        End Try
    End Sub

    Public Property DeferLoad() As Boolean
        Get
            Return m_deferLoad
        End Get
        Set(ByVal value As Boolean)
            m_deferLoad = value
        End Set
    End Property
    ''' <summary>
    ''' Return actual state if component has been changed
    ''' </summary>
    ''' <returns>True - if modified, False - if unmodified</returns>
    ''' <remarks></remarks>
    Public Function HasChanges() As Boolean Implements IOptionPanel.HasChanges
        ' Toggling back to the loaded value reports no change: loaded True, unchecked and then
        ' rechecked gives False.
        Return m_hasChanges _
            AndAlso (Not (m_initValue = m_item.Value))
    End Function

    Public Sub Apply() Implements IOptionPanel.Apply
        m_item.Value = m_initValue
    End Sub

End Class
End Namespace
