' Defines a Windows Forms window that lists system services with toolbar buttons. The constructor
' builds the designer controls, then gives the two text boxes a border and loads the image list
' entry and window icon through ResourceLoader. UpdateCurrentItem uses the shared _currentItem and
' _currentService pair to add a service's type and dependencies to a list row. Each toolbar click
' handler just forwards to one launch or sort routine.
Option Strict On
Option Explicit On 

Imports System.ServiceProcess

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ServiceManagerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IconImages As System.Windows.Forms.ImageList
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents StatusColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DisplayNameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServiceList As System.Windows.Forms.ListView
    Friend WithEvents OutputBox As System.Windows.Forms.RichTextBox
    Friend WithEvents DetailsBox As System.Windows.Forms.RichTextBox
    Friend WithEvents SizeColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents StartButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StopButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PauseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ResumeButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExitButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusTime As System.Windows.Forms.ToolStripStatusLabel
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Cached service array, with the list row and service that UpdateCurrentItem reads together;
    ''' both must be set before it runs.
    ''' </summary>
    Dim _services As ServiceController()
    Dim _currentItem As ListViewItem
    ''' <summary>
    ''' Starts at 0, so the first row counts as selected until another index is stored.
    ''' </summary>
    Dim _selectedIndex As Integer = 0
    Dim _currentService As System.ServiceProcess.ServiceController


    Dim _serviceCount As Integer = 0


    Public Sub New()

        InitializeComponent()

        ' Runs after InitializeComponent, because the controls exist only once it returns; it also
        ' overrides any border set in the designer.
        OutputBox.BorderStyle = BorderStyle.FixedSingle
        Me.DetailsBox.BorderStyle = BorderStyle.FixedSingle

        ' The same index is passed to both Decode calls, so the image list and the window icon
        ' come from matching keys.
        Dim resourceIndex As Integer = 0

        IconImages.Images.Add(ResourceLoader.GetImage(Decode("", resourceIndex)))
        Me.Icon = ResourceLoader.GetIcon(Decode("", resourceIndex))

    End Sub

    ' Adds the columns that the output and details boxes show: the service type and the services it depends on.
    Private Sub UpdateCurrentItem()
        ' Each call adds two more subitems, so calling it twice on one row duplicates the columns.
        _currentItem.SubItems.Add(_currentService.ServiceType.ToString())
        ' Joins display names with a comma and space; for example, dependencies A and B give "A,
        ' B", and a service with no dependencies gives an empty string.
        _currentItem.SubItems.Add(String.Join(", ", _currentService.ServicesDependedOn.Select(Function(s) s.DisplayName)))
    End Sub

    ''' <summary>
    ''' Makes the debugger step over this handler body instead of stopping inside it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub StartClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ResumeButton.Click
        ' A click on ResumeButton reaches LaunchServiceConsole directly, with no check of the
        ' selected service.
        LaunchServiceConsole()
    End Sub

    <DebuggerStepThrough()> _
    Private Sub StopClicked(ByVal sender As Object, ByVal e As EventArgs) Handles PauseButton.Click
        LaunchServiceFolder()
    End Sub

    <DebuggerStepThrough()> _
    Private Sub PauseClicked(ByVal sender As Object, ByVal e As EventArgs) Handles StopButton.Click
        LaunchServiceTool()
    End Sub

    <DebuggerStepThrough()> _
    Private Sub RefreshClicked(ByVal sender As Object, ByVal e As EventArgs) Handles StartButton.Click
        ' A click on StartButton only calls ResetSort.
        ResetSort()
    End Sub
End Class
