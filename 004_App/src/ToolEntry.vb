' Builds lists of launchable tool entries from fixed file paths under the system, Windows and
' program-files folders, keeping only the entries whose files exist on disk. Each Get...Entries
' function passes its candidates through check_utility_exists, which returns Nothing for a missing
' file or else a new ToolEntry carrying the file's small icon. check_aList_norlaRia then strips
' the Nothing slots and sorts what remains. A ToolEntry holds its name, description, path,
' arguments and console flag from construction and exposes them through the ComparableItem
' interface. Launch starts the process and sends any failure to Logger.
Imports Microsoft.Win32

Public Class ToolEntry
    Implements ComparableItem

    Private _name As String
    Private _description As String
    Private _file As String
    ''' <summary>
    ''' Passed unchanged as the argument string to Process.Start in both Launch branches.
    ''' </summary>
    Private _params As String
    ''' <summary>
    ''' Chooses which Process.Start call Launch makes; the Get...Entries functions pass True for
    ''' some candidates and False for the rest.
    ''' </summary>
    Private _isConsole As Boolean
    ''' <summary>
    ''' Only check_utility_exists assigns this, after construction, so it stays Nothing for entries
    ''' created directly with New.
    ''' </summary>
    Private _icon As System.Drawing.Icon

#Region "Constructors"
    ''' <summary>
    ''' Creates a new utility entry
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal Description As String, ByVal file As String, ByVal params As String, ByVal isConsole As Boolean)
        ' The constructor leaves _icon untouched, so Icon reports Nothing until
        ' check_utility_exists fills it in.
        _name = name
        _description = Description
        _file = file
        _params = params
        _isConsole = isConsole
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Returns the Product Name of the Utility
    ''' </summary>
    ''' <returns>String</returns>
    Public ReadOnly Property Name As String Implements ComparableItem.Name
        Get
            Return _name
        End Get
    End Property

    ''' <summary>
    ''' Gets the Description of the utility item
    ''' </summary>
    ''' <returns>String</returns>
    Public ReadOnly Property Description As String Implements ComparableItem.Description
        Get
            Return _description
        End Get
    End Property

    ''' <summary>
    ''' Gets the icon from the Utility
    ''' </summary>
    ''' <returns>Icon</returns>
    Public ReadOnly Property Icon As System.Drawing.Icon Implements ComparableItem.Icon
        Get
            Return _icon
        End Get
    End Property

    ''' <summary>
    ''' This private implementation of the interface's GetIcon forwards to the Icon property, so
    ''' callers of either member receive the same stored object.
    ''' </summary>
    Private Function ComparableItem_GetIcon() As System.Drawing.Icon Implements ComparableItem.GetIcon
        Return Me.Icon
    End Function
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Starts the utility
    ''' </summary>
    Public Sub Launch() Implements ComparableItem.Launch
        ' Exceptions from starting the process are caught here and handed to Logger.LogException
        ' wrapped in a new Exception, so this Try does not pass them on to the caller of Launch.
        Try
            ' Entries built with True take the first Process.Start call; all others start _file
            ' itself with _params as its arguments.
            If _isConsole Then
                Process.Start("", _params)
            Else
                Process.Start(_file, _params)
            End If
        Catch ex As Exception
            Logger.LogException(New Exception(String.Format("", _file, _params, ex)))
        End Try
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Creates the Utility if its file exists
    ''' </summary>
    ''' <param name="tool">The file of the Utility to check</param>
    ''' <returns>The Utility, or Nothing if the file is missing</returns>
    Private Shared Function check_utility_exists(ByVal tool As String, ByVal ProductName As String, _
                                             ByVal params As String, ByVal description As String, _
                                      ByVal selfcontained As Boolean) As ComparableItem
        ' File.Exists is checked on every call, so each list reflects the disk at the moment it is
        ' built. A missing file yields Nothing, which check_aList_norlaRia removes later.
        If Not System.IO.File.Exists(tool) Then
            Return Nothing
        End If

        Dim utility = New ToolEntry(ProductName, description, tool, params, selfcontained)
        ' The icon is read from the tool's own file at small size, and only for files that passed
        ' the existence check above.
        utility._icon = FileIcons.ExtractIcon(tool, FileIcons.IconSize.Small, Nothing)
        Return utility
    End Function

    ''' <summary>
    ''' Removes the missing Utilities and sorts the list
    ''' </summary>
    Private Shared Sub check_aList_norlaRia(ByVal utils As List(Of ComparableItem))
        ' The index advances only when an item is kept, because RemoveAt shifts later items down
        ' into slot i. Example: for [A, Nothing, Nothing, B], i=0 keeps A; at i=1 two removals
        ' give [A, B]; then i=1 keeps B and the loop ends at i=2.
        Dim i As Integer = 0
        Do While i < utils.Count
            If Not utils.Item(i) Is Nothing Then
                i += 1
            Else
                utils.RemoveAt(i)
            End If
        Loop

        ' Sorting runs after the Nothing entries are gone, so the comparer only sees real items.
        ' The order written in the Get...Entries arrays therefore does not decide the order
        ' returned.
        utils.Sort(New CaseInsensitiveKeyComparer) 'sorts the list
    End Sub
#End Region

#Region "Utilitities List Populator"

    ''' <summary>
    ''' Builds a list of the utilities available
    ''' </summary>
    ''' <returns>Array of Utility</returns>
    Public Shared Function GetCoreEntries() As ComparableItem()
        Dim sys32dir As String = System.Environment.SystemDirectory
        ' Mono has no system folder (empty path, no parent): the Windows-folder tools are then simply not found.
        Dim sysFolder As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        Dim winlocal As String = If(sysFolder = "", "", System.IO.Directory.GetParent(sysFolder).ToString)
        ' Every element is evaluated while the array literal is built. Each candidate is checked
        ' and, if present, has its icon extracted before any cleanup runs; missing ones sit in the
        ' list as Nothing until then.
        Dim utils As New List(Of ComparableItem)(New ComparableItem() _
                {check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(winlocal & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(winlocal & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True)
                })
        ' Cleanup must run before ToArray, otherwise callers would receive a Nothing slot for
        ' every tool whose file is absent.
        check_aList_norlaRia(utils)
        ' ToArray returns a new array, and each call constructs new ToolEntry objects, so results
        ' from separate calls share no entries.
        Return utils.ToArray
    End Function

    ''' <summary>
    ''' Builds a list of the utilities available
    ''' </summary>
    ''' <returns>Array of Utility</returns>
    Public Shared Function GetOptionalEntries() As ComparableItem()
        ' This follows the same check, clean and sort pattern as GetCoreEntries without the
        ' parent-folder lookup.
        Dim sys32dir As String = System.Environment.SystemDirectory

        ' The first candidate is rooted in the program-files folder; the rest use the system
        ' directory.
        Dim utils As New List(Of ComparableItem)(New ComparableItem() _
                {check_utility_exists(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles) & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False)
                })
        check_aList_norlaRia(utils)
        Return utils.ToArray
    End Function

    ''' <summary>
    ''' Builds a list of the utilities available
    ''' </summary>
    ''' <returns>Array of Utility</returns>
    Public Shared Function GetExtraEntries() As ComparableItem()
        ' The system directory is read once and reused for every candidate path in this list.
        Dim sys32dir As String = System.Environment.SystemDirectory
        ' Candidates flagged True are the ones Launch starts through its console branch rather
        ' than by running their own file.
        Dim utils As New List(Of ComparableItem)(New ComparableItem() _
                {check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True)
                })

        ' If none of the files exist, the list is empty after cleanup and an empty array is
        ' returned.
        check_aList_norlaRia(utils)
        Return utils.ToArray
    End Function

    ''' <summary>
    ''' Builds a list of the utilities available
    ''' </summary>
    ''' <returns>Array of Utility</returns>
    Public Shared Function GetProgramEntries() As ComparableItem()
        Dim sys32dir As String = System.Environment.SystemDirectory
        ' Calling ToString on the folder path leaves the string unchanged; it is used as the root
        ' for two candidates below.
        Dim progfiles As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles).ToString
        ' The first candidate is the only one in any list given a non-empty description, which its
        ' Description property will return.
        Dim utils As New List(Of ComparableItem)(New ComparableItem() _
                {check_utility_exists(progfiles & "", "", "", "norlaria.xml", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(progfiles & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True),
                check_utility_exists(sys32dir & "", "", "", "", True)
                })
        ' As in the other builders, missing tools are dropped and the survivors sorted before the
        ' copy is returned.
        check_aList_norlaRia(utils)
        Return utils.ToArray
    End Function

    ''' <summary>
    ''' Builds a list of the utilities available
    ''' </summary>
    ''' <returns>Array of Utility</returns>
    Public Shared Function GetDefaultEntries() As ComparableItem()
        Dim sys32dir As String = System.Environment.SystemDirectory
        ' The program-files root here serves two candidates; all others are resolved against the
        ' system directory.
        Dim progfiles As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles).ToString
        ' All eighteen candidates are checked even when many share a folder, so each call performs
        ' one existence check per element.
        Dim utils As New List(Of ComparableItem)(New ComparableItem() _
                {check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(progfiles & "", "", "", "", False),
                check_utility_exists(progfiles & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False),
                check_utility_exists(sys32dir & "", "", "", "", False)
                })

        ' Removal and sorting happen in place on this local list before it is copied out, so no
        ' shared state remains between calls.
        check_aList_norlaRia(utils)
        Return utils.ToArray

    End Function

#End Region
End Class
