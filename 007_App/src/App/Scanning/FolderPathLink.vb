' A labeled link that shows a folder path bound to an IPathSource and lets the user pick a new
' one. Assigning Source loads the title, path and tooltip from the source and keeps the path for
' Revert. Clicking the link opens a folder browser; on OK it writes the choice to the source and
' then shows it. IsChanged and Revert implement IRevertable over that saved path, so Source must
' be assigned before Revert is called.
Namespace App.Scanning
Public Class FolderPathLink
    Inherits System.Windows.Forms.UserControl
    Implements IRevertable

    ''' <summary>
    ''' Raw value of SelectedPath, which may be Nothing or blank while the link shows the default
    ''' text.
    ''' </summary>
    Private _folder As String
    ''' <summary>
    ''' Path read from the source when Source was last assigned; Revert writes it back to the
    ''' source.
    ''' </summary>
    Private _savedFolder As String
    ''' <summary>
    ''' Set by any OK in the folder dialog and cleared only by Revert.
    ''' </summary>
    Private _isSelected As Boolean


    Private _norlaRiaProperty As IPathSource
    Private _toolTip As ToolTip

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _toolTip = New ToolTip
        Me.linkFolder.LinkColor = NorlariaColorConstants.LinkColor
        NorlaRiaGlobal.setFont(Me)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property Title() As String
        Set(ByVal value As String)
            Label1.Text = value
        End Set
        Get
            Return Label1.Text
        End Get
    End Property

    Public Property SelectedPath() As String
        Get
            Return _folder
        End Get
        Set(ByVal value As String)
            _folder = value
            ' A value that is Nothing or blank shows the default text but is still stored as
            ' given, so "   " displays the default text while SelectedPath still returns "   ".
            If _folder Is Nothing OrElse _folder.Trim().Length = 0 Then
                linkFolder.Text = ResourceText.DefaultFolderText()
            Else
                linkFolder.Text = value
            End If
        End Set
    End Property



    Private Sub linkFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Using folder As New FolderBrowserDialog

            folder.SelectedPath = Me.SelectedPath
            folder.ShowNewFolderButton = True
            folder.Description = Me.Title
            If folder.ShowDialog() <> DialogResult.OK Then
                Return
            End If
            ' Set on any OK result, even if the same folder is picked again, so IsChanged stays
            ' true until Revert.
            _isSelected = True
            ' _isSelected is already set at this point, so if SetPath throws, IsChanged stays true
            ' while the displayed path is unchanged, and the exception goes to ErrorReporter.
            If Not _norlaRiaProperty Is Nothing Then _norlaRiaProperty.SetPath(folder.SelectedPath)
            Me.SelectedPath = folder.SelectedPath
            End Using
        Catch ex As Exception
            ErrorReporter.HandleException(ex)
        End Try
    End Sub


    Public Property Source() As IPathSource
        Get
            Return _norlaRiaProperty
        End Get
        Set(ByVal value As IPathSource)
            _norlaRiaProperty = value
            If Not value Is Nothing Then
                ' The control is disabled whenever NorlaRiaItemUtil.IsAdmin reports True for the
                ' source.
                Me.Enabled = Not NorlaRiaItemUtil.IsAdmin(_norlaRiaProperty)
                Try
                    Me.Title = _norlaRiaProperty.GetTitle()
                    Dim folder As String = _norlaRiaProperty.GetPath()
                    Me.SelectedPath = folder
                    ' The path is stored only when GetTitle and GetPath both succeed; an exception
                    ' before this line leaves the earlier saved path in place.
                    _savedFolder = folder
                    _toolTip.SetToolTip(Me, _norlaRiaProperty.GetTooltip())
                Catch ex As Exception
                    ErrorReporter.HandleException(ex)
                End Try
            End If

        End Set
    End Property

    Public Function IsChanged() As Boolean Implements IRevertable.IsChanged
        Return _isSelected
    End Function

    Public Sub Revert() Implements IRevertable.Revert
        _norlaRiaProperty.SetPath(_savedFolder)
        Me.SelectedPath = _savedFolder
        _isSelected = False
    End Sub


End Class
End Namespace
