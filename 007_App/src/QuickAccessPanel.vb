''' <summary>
''' Holds the program's shared RuntimeOptions and fills them from the module constructor. Boolean
''' settings are read through StoredFlag.ReadStoredFlag, file masks come from a built-in string
''' split on a decoded separator, and excluded folders start with the system directory. Initialized
''' is set only after masks and folders are in place. The module also formats byte counts as
''' gigabytes or megabytes. Its FileSystemHelper offers shared path queries: recursive directory
''' sizes, file sizes and access times, and tests that look for a decoded name inside an attribute
''' list. Each query stores the path it last inspected in shared fields.
''' </summary>
Friend Module ProgramState

    Public Options As RuntimeOptions

    ''' <summary>
    ''' The module constructor runs before any member is first used, so Options is filled before
    ''' anyone reads it.
    ''' </summary>
    Sub New()
        Initialize()
    End Sub

    Public Sub Initialize()
        Dim key As Integer = 6
        ' Assigning a new structure resets every field, so fields not read below, such as DryRun
        ' or AllowOverwrite, are False or Nothing after each call.
        Options = New RuntimeOptions()
        Options.SkipWarnings = StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        Options.ShowHidden = StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        Options.IncludeSubfolders = StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        Options.ExpandFolders = StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        Options.ShowProgress = StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        Options.PreferCache = StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        Options.FileMasks = New ArrayList
        ' The stored flag is negated here and negated again below, so masks load only when the
        ' flag reads True. Otherwise FileMasks stays an empty list rather than Nothing.
        Dim skipEntries As Boolean = Not StoredFlag.ReadStoredFlag(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50tpTAtqU4cr1OsnaH6", key))
        If Not skipEntries Then
            LoadSplitEntries()
        End If
        ' This list must exist before AddSearchPaths adds to it. ExcludedNames is never assigned
        ' here and stays Nothing.
        Options.ExcludedFolders = New ArrayList
        AddSearchPaths()
        Options.Initialized = True
    End Sub

    Private Sub AddSearchPaths()
        Dim key As Integer = 17

        Options.ExcludedFolders.Add(Environment.SystemDirectory)
        ' If the environment variable is unset, GetEnvironmentVariable returns Nothing, and that
        ' Nothing is added to the list as an element.
        Options.ExcludedFolders.Add(Environment.GetEnvironmentVariable(Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50sgq4ssKVV_W16PqZQD", key)))
    End Sub

    Private Sub LoadSplitEntries()
        Dim entries As String()
        Dim separators As String()
        Dim key As Integer = 8

        Dim text As String = Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50sfvgp", key)
        separators = New String() {Decode("OapaaQNouW55fTliXrFYOaHvoTKcn50xpL4=", key)}
        ' RemoveEmptyEntries keeps leading, trailing or doubled separators from producing blank
        ' masks.
        entries = text.Split(separators, StringSplitOptions.RemoveEmptyEntries)
        Options.FileMasks.AddRange(entries)
    End Sub

    Public Function FormatGigabytes(ByVal bytes As Long) As String
        Dim result As String
        Dim key As Integer = 6

        ' In VB the / operator divides as Double, so 5368709120 bytes gives 5.0 before the decoded
        ' pattern formats it.
        result = Format(bytes / 1024 / 1024 / 1024, Decode("PqacovqZPg==", key))
        Return result
    End Function

    Public Function FormatMegabytes(ByVal bytes As Long) As String
        Dim result As String
        Dim key As Integer = 13

        ' Divides twice, so 1572864 bytes gives 1.5.
        result = Format(bytes / 1024 / 1024, Decode("PqacovqZPX81pMDoIEA=", key))
        Return result
    End Function

    ''' <summary>
    ''' currentDirectory and currentFile are overwritten by each call, so all callers, including
    ''' concurrent ones, share them.
    ''' </summary>
    Public Class FileSystemHelper
        Private Shared currentDirectory As System.IO.DirectoryInfo
        Private Shared currentFile As System.IO.FileInfo

        ''' <summary>
        ''' Adds the lengths of this directory's files, then recurses into each subdirectory, using
        ''' one stack frame per nesting level. Exceptions from GetFiles or GetDirectories, such as
        ''' denied access, are not caught and reach the caller.
        ''' </summary>
        Private Shared Function CalculateDirectorySize(ByVal directory As System.IO.DirectoryInfo) As Long
            Dim total As Long = 0

            Dim files As System.IO.FileInfo()
            Dim subDirectories As System.IO.DirectoryInfo()

            Dim fileIndex As Integer
            Dim directoryIndex As Integer
            Dim file As System.IO.FileInfo
            Dim subDirectory As System.IO.DirectoryInfo

            files = directory.GetFiles()
            fileIndex = 0
            Do While fileIndex < files.Length
                file = files(fileIndex)

                total += file.Length
                fileIndex += 1
            Loop

            subDirectories = directory.GetDirectories()
            directoryIndex = 0
            Do While directoryIndex < subDirectories.Length
                subDirectory = subDirectories(directoryIndex)

                total += CalculateDirectorySize(subDirectory)
                directoryIndex += 1
            Loop

            Return total
        End Function

        Public Shared Function GetDirectorySize(ByVal path As String) As String
            currentDirectory = New System.IO.DirectoryInfo(path)
            ' Returns the byte total as a plain decimal string, with no unit formatting.
            Return CalculateDirectorySize(currentDirectory).ToString()
        End Function

        Public Shared Function GetLastAccessTime(ByVal path As String) As String
            currentFile = New System.IO.FileInfo(path)
            ' CStr formats the DateTime using the current culture.
            Return CStr(currentFile.LastAccessTime)
        End Function

        Public Shared Function GetFileSize(ByVal path As String) As String
            currentFile = New System.IO.FileInfo(path)
            Return currentFile.Length.ToString()
        End Function

        Public Shared Function HasDirectoryAttribute(ByVal path As String) As Boolean
            Dim key As Integer = 5
            Dim hasAttribute As Boolean

            currentDirectory = New System.IO.DirectoryInfo(path)
            ' The ToString of a flags enum gives comma-separated names such as "Hidden, System". A
            ' case-insensitive InStr returns 0 only when the decoded name is absent, so a match
            ' anywhere inside that text counts.
            hasAttribute = Not InStr(currentDirectory.Attributes.ToString(), Decode("PquSqo0=", key), CompareMethod.Text) = 0

            If Not hasAttribute Then Return False
            Return True
        End Function

        Public Shared Function HasFileAttribute(ByVal path As String) As Boolean
            Dim key As Integer = 19
            Dim hasAttribute As Boolean

            ' File.GetAttributes throws for a path that does not exist, unlike the DirectoryInfo
            ' approach above.
            hasAttribute = Not InStr(System.IO.File.GetAttributes(path).ToString(), Decode("PqiJkaA=", key), CompareMethod.Text) = 0

            If Not hasAttribute Then Return False
            Return True
        End Function

        Public Shared Function ShouldSkipPath(ByVal path As String) As Boolean
            Dim key As Integer = 10
            Dim isCandidate As Boolean
            ' The lowercased file name is matched with Like against a decoded pattern. A match
            ' returns False at once without touching the disk; any other name goes on to the
            ' attribute test.
            isCandidate = Not (System.IO.Path.GetFileName(path).ToLower() Like Decode("PqKVoag=", key))

            If isCandidate Then
                currentDirectory = New System.IO.DirectoryInfo(path)
                Dim hasAttribute As Boolean = Not InStr(currentDirectory.Attributes.ToString(), Decode("LaKtoQ==", key), CompareMethod.Text) = 0

                If Not hasAttribute Then Return False
                Return True
            Else
                Return False
            End If
        End Function

        Public Shared Function IsFileAttributeSet(ByVal path As String) As Boolean
            Dim key As Integer = 18
            Dim hasAttribute As Boolean

            hasAttribute = Not InStr(System.IO.File.GetAttributes(path).ToString(), Decode("PqiLpA==", key), CompareMethod.Text) = 0

            If Not hasAttribute Then Return False
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Copying this value type copies its Booleans, but the ArrayList fields still point to the
    ''' same lists.
    ''' </summary>
    Public Structure RuntimeOptions
        Public ExcludedNames As ArrayList
        Public FileMasks As ArrayList
        Public ExcludedFolders As ArrayList

        Public SkipWarnings As Boolean
        Public ShowProgress As Boolean
        Public ShowHidden As Boolean
        Public AllowOverwrite As Boolean
        Public ReadOnlyMode As Boolean
        Public ExpandFolders As Boolean
        Public IncludeSubfolders As Boolean
        Public Initialized As Boolean
        Public EnableLogging As Boolean
        Public DryRun As Boolean
        Public Elevated As Boolean
        Public Compressed As Boolean
        Public LogPath As String

        Public Title As String
        Public PreferCache As Boolean

        ' Read by FileScanner; nothing sets them (their settings are not in the program).
        Public SkipDiskScan, SkipHiddenFiles, SkipSystemFiles, CleanTempFolders, FindBrokenLinks, FindEmptyFiles As Boolean
        Public FindSystemFolders, FindEmptyFolders, FindExtraItems, FindOtherItems As Boolean
    End Structure
End Module

''' <summary>
''' Implements IProgramsLauncher so the launcher can show its decoded name and category. Launch
''' refreshes every label it was constructed with.
''' </summary>
Friend Class ControlRefresher
    Implements IProgramsLauncher

    Private linkLabels As IconLinkLabel()
    Public Sub New(ByVal ParamArray labels As IconLinkLabel())

        linkLabels = labels
    End Sub

    Public ReadOnly Property DisplayName() As String Implements IProgramsLauncher.Name
        Get
            Dim key As Integer = 18
            Return Decode("JKO", key)
        End Get
    End Property

    Public Sub RefreshControls() Implements IProgramsLauncher.Launch
        Dim labels As IconLinkLabel()
        Dim index As Integer
        Dim label As IconLinkLabel
        labels = linkLabels
        index = 0

        Do While index < labels.Length
            label = labels(index)
            ' Each label's Source is replaced by the result of its own LinkAction before the label
            ' is recoloured.
            label.Source = label.LinkAction()
            label.LinkColor = Theme.v
            ' DoEvents lets the form repaint and process queued input after each label, so other
            ' event handlers can run between iterations.
            Windows.Forms.Application.DoEvents()

            index += 1
        Loop
    End Sub

    Public ReadOnly Property Category() As String Implements IProgramsLauncher.Description
        Get
            Dim key As Integer = 6
            Return Decode("KI+6", key)
        End Get
    End Property
End Class
