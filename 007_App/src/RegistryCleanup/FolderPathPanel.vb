' Shows a folder path as a link and lets the user pick another folder through a folder browser
' dialog. Setting Source reads the title, current value and description from an IFolderSource,
' records the starting path, and disables the panel when ItemStatus reports the source as
' forbidden. A folder confirmed in the dialog is written to the source at once, marks the panel as
' changed and updates the shown text. Apply writes the recorded starting path back to the source.
Imports System.Windows.Forms
Imports NorlaRia.Base

Namespace RegistryCleanup
''' <summary>
''' Control to select directory.
''' </summary>
Partial Public Class FolderPathPanel
    Implements IOptionPanel

    Public Sub New()
        Me.InitializeComponent()
        m_toolTip = New ToolTip
        llSelPath.LinkColor = CONSTS.LINK_COLOR
        ThemeApplier.Apply(Me)
    End Sub

#Region "Properties"
    Public Property Caption() As String
        Get
            Return lblOptionName.Text
        End Get
        Set(ByVal value As String)
            lblOptionName.Text = value
        End Set
    End Property

    Public Property FolderPath() As String
        Get
            Return m_value
        End Get
        Set(ByVal value As String)
            m_value = value
            ' Null, empty or whitespace-only values show the resource "no folder" text, while
            ' m_value still keeps exactly what was assigned.
            If m_value Is Nothing OrElse m_value.Trim().Length = 0 Then
                llSelPath.Text = ResourceStrings.NoFolderText()
            Else
                llSelPath.Text = value
            End If
        End Set
    End Property

#End Region

    Private Sub llSelPath_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelPath.LinkClicked
        Try
            Using fbd As New FolderBrowserDialog
            fbd.SelectedPath = Me.FolderPath
            fbd.ShowNewFolderButton = True
            fbd.Description = Me.Caption

            ' Cancelling leaves the source, the shown path and m_hasChanges untouched; OK sets the
            ' flag even when the same folder is chosen again.
            If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
                m_hasChanges = True
                If Not (m_source) Is Nothing Then
                    m_source.Value = fbd.SelectedPath
                End If
                Me.FolderPath = fbd.SelectedPath
            End If
            End Using
        Catch ex As Exception
            ' Errors from the dialog or from writing the source are shown to the user instead of
            ' escaping the event handler.
            MessageForm.ShowException(ex)
        End Try
    End Sub

    Private m_hasChanges As Boolean
    Private m_source As IFolderSource
    Private m_value As String
    Private m_initialPath As String
    Private m_toolTip As ToolTip

    Public Property Source() As IFolderSource
        Get
            Return m_source
        End Get
        Set(ByVal value As IFolderSource)
            m_source = value
            If Not value Is Nothing Then
                ' Enabled state is decided before the values are read, so a forbidden source still
                ' shows its title and path.
                Me.Enabled = Not ItemStatus.IsForbidden(m_source)

                Try
                    Me.Caption = m_source.Title
                    Dim path As String = m_source.Value
                    Me.FolderPath = path
                    ' m_initialPath keeps the value as it was when the source was bound; Apply
                    ' relies on it.
                    m_initialPath = path
                    m_toolTip.SetToolTip(Me, m_source.Description)
                Catch ex As Exception
                    MessageForm.ShowException(ex)
                End Try
            End If
        End Set
    End Property
    ''' <summary>
    ''' Return actual state if component has been changed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function HasChanges() As Boolean Implements IOptionPanel.HasChanges
        Return m_hasChanges
    End Function

    Public Sub Apply() Implements IOptionPanel.Apply
        ' Requires Source to have been set; otherwise m_source is Nothing and this throws.
        m_source.Value = m_initialPath
    End Sub
End Class
End Namespace
