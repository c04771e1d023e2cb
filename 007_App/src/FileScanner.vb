' Walks one disk and reports found files and folders as ItemInfo records through the inherited
' OnProgress(ItemInfo) of WorkerBase. Execute first runs one-level searches of single folders
' taken from environment variables and the registry, each gated by a stored flag, and then, unless
' the disk scan is skipped, a recursive walk from the root. The walk runs Start, then ScanFolder,
' then SearchForSIs for the files of a folder and SearchDirectoriesForSIs for its subfolders,
' filtering by ProgramState.Options. Every reported item passes through SetSIInfo, which fills
' itemColumns, builds the record, counts it and checks cancellation. PanelException is rethrown at
' every level, while other exceptions go to ErrorLogger and the walk goes on with the next item.
Imports System.IO

''' <summary>
''' Scans a disk for files and folders and reports each found item
''' </summary>
Public Class FileScanner
    Inherits WorkerBase(Of ItemInfo)

#Region "Variables"
    ''' <summary>
    ''' Disk root
    ''' </summary>
    Dim diskRoot As String

    ''' <summary>
    ''' Include Share Windows folder
    ''' </summary>
    Dim includeSWFs As Boolean

    ''' <summary>
    ''' Values of the last reported item
    ''' </summary>
    Dim itemColumns As String()

    ''' <summary>
    ''' Is an item being written
    ''' </summary>
    Public IsWriting As Boolean

    ''' <summary>
    ''' Disable icons
    ''' </summary>
    Dim disableIcons As Boolean

    ''' <summary>
    ''' Count
    ''' </summary>
    Dim count As Int32

    ''' <summary>
    ''' Last checked link file
    ''' </summary>
    Dim linkFile As ItemFile

    ''' <summary>
    ''' Folder name patterns
    ''' </summary>
    Dim arrTest As ArrayList

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Init scanner
    ''' </summary>
    Public Sub New(ByVal diskRoot As String)
        ' Only the first character of this root is used later, compared against other paths to
        ' decide whether they lie on the same drive.
        Me.diskRoot = diskRoot
        ' New String(3) makes four slots, indexes 0 to 3, which SetSIInfo fills with path, size,
        ' description and last access time.
        itemColumns = New String(3) {}
        ' MatchesFolderPattern matches each subfolder name with Like against the two patterns
        ' added here.
        arrTest = New ArrayList()
        arrTest.Add("")
        arrTest.Add("")
        disableIcons = True
        ' IsIncludeSWFs returns True, so StandardFilter sees this as True for every instance.
        includeSWFs = IsIncludeSWFs()
    End Sub
#End Region

#Region "Abstract Methods"
    ''' <summary>
    ''' Runs the scan
    ''' </summary>
    Protected Overrides Sub Execute()
        ' The one-level searches run before the full walk, so their items are reported first.
        If StoredFlag.ReadStoredFlag("") Then
            SearchOneLevelForSIs()
        End If
        ' SkipDiskScan only stops the recursive walk; the flagged one-level searches above still
        ' run.
        If Not ProgramState.Options.SkipDiskScan Then
            Start(diskRoot)
        End If
    End Sub
#End Region

#Region "Proce"

    ''' <summary>
    ''' Search One Level For SI
    ''' </summary>
    Private Sub SearchOneLevelForSIs()
        ' Each block is gated by its own stored flag, so a block whose flag is false adds nothing
        ' and the others still run.
        If StoredFlag.ReadStoredFlag("") Then
            Dim firstPath As String = Environment.GetEnvironmentVariable("") + ""
            SearchDynamic(firstPath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            ' If this lookup yields Nothing, indexing dirPath(0) inside SearchDynamic throws and
            ' is reported by its catch, so the next search still runs.
            Dim startMenuPath As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "commonstartmenu", ""), String)
            SearchDynamic(startMenuPath, "")
            Dim desktopPath As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "commondesktopdirectory", ""), String)
            SearchDynamic(desktopPath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            Dim envPath As String = Environment.GetEnvironmentVariable("") + ""
            SearchDynamic(envPath, "")
            ' Compares drive letters: the three root-relative folders on the scanned drive are
            ' searched only when envPath lies on another drive.
            If envPath(0) <> Me.diskRoot(0) Then
                SearchDynamic(String.Concat(Me.diskRoot(0), ""), "")
                SearchDynamic(String.Concat(Me.diskRoot(0), ""), "")
                SearchDynamic(String.Concat(Me.diskRoot(0), ""), "")
            End If
        End If
        If StoredFlag.ReadStoredFlag("") Then
            Dim rootPath As String = String.Concat(Me.diskRoot(0), "")
            SearchDynamic(rootPath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            Dim variablePath As String = Environment.GetEnvironmentVariable("")
            SearchDynamic(variablePath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            Dim registryPath As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            SearchDynamic(registryPath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            Dim secondRegistryPath As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            SearchDynamic(secondRegistryPath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            Dim valuePath As String = DirectCast(Microsoft.Win32.Registry.GetValue("", "", ""), String)
            ' The suffix is appended only to a value longer than one character; Nothing or a
            ' one-character value goes to SearchDynamic as is.
            If valuePath IsNot Nothing AndAlso valuePath.Length > 1 Then
                valuePath += ""
            End If
            SearchDynamic(valuePath, "")
        End If
        If StoredFlag.ReadStoredFlag("") Then
            GetDocumentsAndSettings()
        End If
    End Sub

    ''' <summary>
    ''' Searchement Dynamic
    ''' </summary>
    ''' <param name="dirPath"></param>
    ''' <param name="sapath"></param>
    Private Sub SearchDynamic(ByVal dirPath As String, ByVal sapath As String)
        ' Searches one level only: every file is reported checked with its length, every subfolder
        ' unchecked with its total size, no filters are applied and subfolders are not entered.
        Try
            ' The first-character comparison is case-sensitive, so with root "C:\" a path "D:\x"
            ' is skipped and so is "c:\x".
            If dirPath(0) = Me.diskRoot(0) Then
                Dim dirInfo As New DirectoryInfo(dirPath)
                If dirInfo.Exists Then
                    Dim ff As FileInfo
                    For Each ff In dirInfo.GetFiles
                        ' The try around each file lets one failing file be logged without ending
                        ' the loop over the rest.
                        Try
                            Me.GetStatusLabel().Text = ff.FullName
                            ' The status label shows the current file before cancellation is
                            ' checked, so it names the file that was being handled.
                            Me.CheckCancelled()
                            SetSIInfo(True, ff.FullName, ff.Length.ToString, sapath + "")
                        Catch ex As PanelException
                            Throw
                        Catch ex As System.Exception
                            ErrorLogger.ReportException(ex)
                        End Try
                    Next

                    Dim childInfo As DirectoryInfo
                    For Each childInfo In dirInfo.GetDirectories
                        Dim sh = False
                        ' OnProgress(childInfo) walks the whole subtree, and any exception there
                        ' is caught only by the outer catch, ending the loop over the remaining
                        ' subfolders.
                        SetSIInfo(sh, childInfo.FullName, OnProgress(childInfo).ToString, sapath + "")
                    Next
                End If
            End If
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Get Share Documnets and Setting
    ''' </summary>
    Private Sub GetDocumentsAndSettings()
        ' Runs only when the scanned drive matches that variable's drive; it reports one file if
        ' it exists, then the files directly in one folder, not its subfolders.
        Try
            If Me.diskRoot(0) = Environment.GetEnvironmentVariable("")(0) Then
                Dim filePath As String = Environment.GetEnvironmentVariable("") + ""
                Dim fileInfo As New FileInfo(filePath)
                If fileInfo.Exists Then
                    SetSIInfo(True, filePath, fileInfo.Length.ToString, "")
                End If
                Dim folderPath As String = Environment.GetEnvironmentVariable("") + ""
                Dim folderInfo As New DirectoryInfo(folderPath)
                If folderInfo.Exists Then
                    Dim ff As FileInfo
                    ' Unlike SearchDynamic there is no try per file, so one failing file ends this
                    ' loop through the outer catch.
                    For Each ff In folderInfo.GetFiles
                        Me.GetStatusLabel().Text = ff.FullName
                        Me.CheckCancelled()
                        SetSIInfo(True, ff.FullName, ff.Length.ToString, "")
                    Next
                End If
            End If
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Get Directory Size
    ''' </summary>
    ''' <param name="folder">Directory for search</param>
    ''' <returns>DirectorySize</returns>
    Public Overloads Shared Function OnProgress(ByVal folder As DirectoryInfo) As Long
        ' Sums the lengths of all files in the folder and, recursively, in every subfolder. Files
        ' of 100 and 50 bytes plus a subfolder holding one 25-byte file give 175. An empty folder
        ' gives 0. Nothing is caught here, so an unreadable subfolder throws to the caller.
        Dim dirSize As Long = 0
        Dim files As FileInfo() = folder.GetFiles()
        Dim fileItem As FileInfo
        For Each fileItem In files
            dirSize += fileItem.Length
        Next
        Dim dirs As DirectoryInfo() = folder.GetDirectories()
        Dim dirInfo As DirectoryInfo
        For Each dirInfo In dirs
            dirSize += FileScanner.OnProgress(dirInfo)
        Next
        Return dirSize
    End Function

    ''' <summary>
    ''' Save SI info
    ''' </summary>
    ''' <param name="itemPath">Item path</param>
    Private Sub SetSIInfo(ByVal isCheck As Boolean, ByVal itemPath As String, ByVal size As String, ByVal Descrip As String)
        Try
            ' IsWriting is public and is True while a record is built and reported. A logged
            ' exception still reaches the reset below, but a rethrown PanelException skips it and
            ' leaves IsWriting True.
            IsWriting = True
            itemColumns(0) = itemPath
            itemColumns(1) = size
            itemColumns(2) = Descrip
            itemColumns(3) = ProgramState.FileSystemHelper.GetLastAccessTime(itemPath)
            ' size must parse as a whole number. If it does not, this line throws, the catch logs
            ' the exception, and the item is neither reported nor counted.
            Dim record As New ItemInfo(isCheck, itemPath, size, Convert.ToInt64(size), Descrip, ProgramState.FileSystemHelper.GetLastAccessTime(itemPath))
            ' An ItemInfo argument selects the inherited reporting overload, not the Shared size
            ' function of the same name.
            OnProgress(record)
            ' count goes up only after the record was reported without an exception.
            count = count + 1
            Me.CheckCancelled()
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        IsWriting = False
    End Sub

    ''' <summary>
    ''' Standart Filter
    ''' </summary>
    ''' <param name="filePath">Object path</param>
    ''' <returns>True if the file is accepted</returns>
    Private Function StandardFilter(ByVal filePath As String) As Boolean
        ' Decides whether a file may be looked at further, from the hidden and system skip
        ' options.
        Dim flag As Boolean = False
        Try
            Dim fileName As String = Path.GetFileName(filePath).ToLower()
            If fileName = "" AndAlso includeSWFs Then
                Return True
            End If
            ' These two names are rejected whatever the options are, unless the check above
            ' already accepted the file.
            If fileName = "desktop.ini" OrElse fileName = "thumbs.db" Then
                Return False
            End If
            Dim attributeSet As Boolean = ProgramState.FileSystemHelper.IsFileAttributeSet(filePath)
            Dim hasAttribute As Boolean = ProgramState.FileSystemHelper.HasFileAttribute(filePath)
            ' The four branches cover every combination of SkipHiddenFiles and SkipSystemFiles.
            ' attributeSet is checked when only hidden files are skipped, hasAttribute when only
            ' system files are skipped, and both when both are skipped. The plain And evaluates
            ' both operands, which is harmless for Booleans.
            If ProgramState.Options.SkipHiddenFiles And Not ProgramState.Options.SkipSystemFiles Then
                If Not attributeSet Then
                    flag = True
                End If
                Return flag
            End If
            If Not ProgramState.Options.SkipHiddenFiles And ProgramState.Options.SkipSystemFiles Then
                If Not hasAttribute Then
                    flag = True
                End If
                Return flag
            End If
            If ProgramState.Options.SkipHiddenFiles And ProgramState.Options.SkipSystemFiles Then
                If Not attributeSet And Not hasAttribute Then
                    flag = True
                End If
                Return flag
            End If
            If Not ProgramState.Options.SkipHiddenFiles And Not ProgramState.Options.SkipSystemFiles Then
                Return True
            End If
            flag = False
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        ' Gives False when an exception was logged before any branch returned.
        Return flag
    End Function

    ''' <summary>
    ''' Check that a folder is not a protected one
    ''' </summary>
    ''' <param name="dirPath">The Path for Check</param>
    ''' <returns>Boolean value</returns>
    Private Shared Function IsNotProtectedFolder(ByVal dirPath As String) As Boolean
        ' True only when none of the checks match. The InStr tests are substring matches anywhere
        ' in the lowercased path. An exception leaves False, so that folder is not reported as
        ' empty.
        Dim flag As Boolean = False
        Try
            If Not (ProgramState.FileSystemHelper.ShouldSkipPath(dirPath) OrElse
                    ProgramState.FileSystemHelper.HasDirectoryAttribute(dirPath) OrElse
                    InStr(dirPath.ToLower(), "") <> 0 OrElse
                    InStr(dirPath.ToLower(), "") <> 0 OrElse
                    InStr(dirPath.ToLower(), "") <> 0 OrElse
                    InStr(dirPath.ToLower(), "") <> 0) Then
                flag = True
            End If
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Include Share Windows folder
    ''' </summary>
    Private Shared Function IsIncludeSWFs() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Detect a link whose target does not exist
    ''' </summary>
    ''' <param name="linkPath">Link Path</param>
    ''' <returns>BoolParametr</returns>
    Private Function IsBrokenLink(ByVal linkPath As String) As Boolean
        ' Only files with one extension are read as links. A link counts as broken when its target
        ' name passes the first-character test and the target exists neither as given nor with its
        ' first character replaced by the link's drive letter.
        Dim flag As Boolean = False
        Try
            If Path.GetExtension(linkPath).ToLower() = "" Then
                ' The field keeps the last link checked, and GetTargetPath is called up to three
                ' times on it.
                linkFile = New ItemFile(linkPath)
                If Not (CStr(Path.GetFileNameWithoutExtension(linkFile.GetTargetPath())(0)) = "" OrElse
                        File.Exists(linkFile.GetTargetPath()) OrElse
                        File.Exists(CStr(linkPath(0)) + linkFile.GetTargetPath().Remove(0, 1))) Then
                    flag = True
                End If
            End If
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Check the file name against the file masks
    ''' </summary>
    ''' <param name="filePath">Object path</param>
    ''' <returns>True if a mask matches</returns>
    Private Shared Function MatchesFileMask(ByVal filePath As String) As Boolean
        Dim flag As Boolean = False
        ' Gives False at once for a missing or empty mask list, without enumerating.
        If ProgramState.Options.FileMasks Is Nothing OrElse ProgramState.Options.FileMasks.Count = 0 Then
            Return False
        End If
        Try
            Dim masks As IEnumerator = ProgramState.Options.FileMasks.GetEnumerator()
            While masks.MoveNext()
                Dim mask As String = CStr(masks.Current)
                Try
                    ' Matches only the file name, case-insensitively, so mask "*.tmp" matches
                    ' "C:\a\B.TMP". A malformed Like pattern throws, is logged, and the next mask
                    ' is tried.
                    If Path.GetFileName(filePath).ToLower() Like mask.ToLower() Then
                        Return True
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As System.Exception
                    ErrorLogger.ReportException(ex)
                End Try
            End While
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' IsTempDerictory
    ''' </summary>
    ''' <param name="sPath">AppPath</param>
    ''' <returns>boolean</returns>
    Private Shared Function IsTempDerictory(ByVal sPath As String) As Boolean
        ' True when the path contains any excluded folder string as a case-insensitive substring,
        ' so "cache" also matches "C:\MyCache\x". If ExcludedFolders is Nothing, the exception is
        ' logged and the temp checks below still run.
        Dim flag As Boolean = False
        Try
            Dim folders As IEnumerator = ProgramState.Options.ExcludedFolders.GetEnumerator()
            While folders.MoveNext()
                Dim folder As String = CStr(folders.Current)
                Try
                    If InStr(sPath.ToLower(), folder.ToLower()) > 0 Then
                        Return True
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As System.Exception
                    ErrorLogger.ReportException(ex)
                End Try
            End While
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        ' With CleanTempFolders off, only the excluded-folder result counts.
        If Not ProgramState.Options.CleanTempFolders Then
            Return flag
        End If
        Try
            If InStr(sPath.ToLower(), Path.GetTempPath().ToLower()) > 0 OrElse
               InStr(sPath.ToLower(), String.Concat(Directory.GetParent(Environment.SystemDirectory), "").ToLower()) > 0 Then
                flag = True
            End If
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Check the folder name against the folder patterns
    ''' </summary>
    ''' <param name="dirPath">Folder path</param>
    ''' <returns>True if a pattern matches</returns>
    Private Function MatchesFolderPattern(ByVal dirPath As String) As Boolean
        ' Works like MatchesFileMask but on the last segment of a folder path and against the
        ' arrTest patterns.
        Dim flag As Boolean = False
        Try
            Dim patterns As IEnumerator = arrTest.GetEnumerator()
            While patterns.MoveNext()
                Dim pattern As String = CStr(patterns.Current)
                Try
                    If Path.GetFileName(dirPath).ToLower() Like pattern.ToLower() Then
                        Return True
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As System.Exception
                    ErrorLogger.ReportException(ex)
                End Try
            End While
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
        Return flag
    End Function

    ''' <summary>
    ''' Search the files of a folder
    ''' </summary>
    ''' <param name="dirPath">Folder path</param>
    Private Sub SearchForSIs(ByVal dirPath As String)
        ' Handles only the files directly in dirPath; subfolders are left to
        ' SearchDirectoriesForSIs.
        Try
            Dim s As String
            For Each s In Directory.GetFiles(dirPath, "")
                Try
                    Me.GetStatusLabel().Text = s
                    Me.CheckCancelled()
                    ' After StandardFilter accepts a file, the first test that applies wins: file
                    ' mask, then broken links, then empty files. With FindBrokenLinks on, a file
                    ' that is not a broken link is never tested as empty, because of the ElseIf.
                    If StandardFilter(s) Then
                        If MatchesFileMask(s) Then
                            ' The description is the extension upper-cased without its dot, so
                            ' "a.tmp" gives "TMP" plus the suffix. A file with no extension makes
                            ' Remove(0, 1) throw, which is logged, and that file is skipped.
                            SetSIInfo(True, s, ProgramState.FileSystemHelper.GetFileSize(s), Path.GetExtension(s).ToUpper().Remove(0, 1) + "")
                        ElseIf ProgramState.Options.FindBrokenLinks Then
                            If IsBrokenLink(s) Then
                                SetSIInfo(True, s, ProgramState.FileSystemHelper.GetFileSize(s), "")
                            End If
                        ElseIf ProgramState.Options.FindEmptyFiles AndAlso
                               CDbl(ProgramState.FileSystemHelper.GetFileSize(s)) = 0 AndAlso
                               InStr(s.ToLower(), "") = 0 Then
                            SetSIInfo(True, s, "", "")
                        End If
                        ' A second check lets cancellation take effect right after a file was
                        ' reported.
                        Me.CheckCancelled()
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As System.Exception
                    ErrorLogger.ReportException(ex)
                End Try
            Next
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Search the files and subfolders of a folder
    ''' </summary>
    ''' <param name="dirPath">Folder path</param>
    Private Sub ScanFolder(ByVal dirPath As String)
        ' Files come before subfolders. The root itself is never reported as a folder; only its
        ' contents are.
        SearchForSIs(dirPath)
        SearchDirectoriesForSIs(dirPath)
    End Sub

    ''' <summary>
    ''' SearchDirectory
    ''' SearchDirectoriesForSIs
    ''' </summary>
    ''' <param name="dirPath"></param>
    Private Sub SearchDirectoriesForSIs(ByVal dirPath As String)
        ' Depth-first over subfolders, so the recursion goes as deep as the folders are nested.
        Try
            Dim s As String
            For Each s In Directory.GetDirectories(dirPath)
                Try
                    ' Skipped and temp folders are neither reported nor entered.
                    If Not (ProgramState.FileSystemHelper.ShouldSkipPath(s) OrElse IsTempDerictory(s)) Then
                        Dim isAdded As Boolean = False
                        Try
                            ' A folder matching a pattern is reported with its full size and not
                            ' entered, so nothing inside it is reported separately.
                            If ProgramState.Options.FindSystemFolders AndAlso MatchesFolderPattern(s) Then
                                SetSIInfo(False, s, ProgramState.FileSystemHelper.GetDirectorySize(s), "")
                                isAdded = True
                            End If
                        Catch ex As PanelException
                            Throw
                        Catch ex As System.Exception
                            ErrorLogger.ReportException(ex)
                        End Try
                        If Not isAdded Then
                            Dim searchSubfolders As Boolean = True
                            ' An exception in IsNotProtectedFolder makes it give False, so that
                            ' folder is entered instead of being reported as empty.
                            If ProgramState.Options.FindEmptyFolders AndAlso IsNotProtectedFolder(s) Then
                                Try
                                    ' Counts files and folders together, so a folder that holds
                                    ' only empty subfolders is not itself empty. An empty folder
                                    ' is reported and not entered, since it holds nothing to
                                    ' search.
                                    If Directory.GetFileSystemEntries(s).Length = 0 Then
                                        SetSIInfo(False, s, "", "")
                                        searchSubfolders = False
                                    End If
                                Catch ex As PanelException
                                    Throw
                                Catch ex As System.Exception
                                    ErrorLogger.ReportException(ex)
                                End Try
                            End If
                            If searchSubfolders Then
                                Me.CheckCancelled()
                                SearchForSIs(s)
                                SearchDirectoriesForSIs(s)
                            End If
                        End If
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As System.Exception
                    ErrorLogger.ReportException(ex)
                End Try
                ' Cancellation is checked after every subfolder, even one whose handling threw and
                ' was logged.
                Me.CheckCancelled()
            Next
        Catch ex As PanelException
            Throw
        Catch ex As System.Exception
            ErrorLogger.ReportException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the search of a folder when any search option is set
    ''' </summary>
    ''' <param name="dirPath">Folder path</param>
    Public Overloads Sub Start(ByVal dirPath As String)
        ' Returns at once unless at least one search option is set.
        If Not ((ProgramState.Options.FileMasks IsNot Nothing AndAlso ProgramState.Options.FileMasks.Count <> 0) OrElse
                ProgramState.Options.FindExtraItems OrElse
                ProgramState.Options.FindBrokenLinks OrElse
                ProgramState.Options.FindEmptyFolders OrElse
                ProgramState.Options.FindOtherItems OrElse
                ProgramState.Options.CleanTempFolders OrElse
                ProgramState.Options.FindSystemFolders OrElse
                ProgramState.Options.FindEmptyFiles) Then
            Return
        End If
        ' AndAlso binds tighter than OrElse, so the mask test is its own term. FindExtraItems,
        ' FindOtherItems or CleanTempFolders on their own pass the first check but do not start
        ' the walk.
        If ProgramState.Options.FileMasks IsNot Nothing AndAlso
           ProgramState.Options.FileMasks.Count > 0 OrElse
           ProgramState.Options.FindBrokenLinks OrElse
           ProgramState.Options.FindEmptyFolders OrElse
           ProgramState.Options.FindSystemFolders OrElse
           ProgramState.Options.FindEmptyFiles Then
            ScanFolder(dirPath)
        End If
    End Sub
#End Region

End Class
