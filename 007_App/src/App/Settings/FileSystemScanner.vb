' Walks the drive named by the scan root and turns each cleanup candidate into a ScanResult
' through Report, which also fills the shared four-slot CurrentRow and raises FoundCount.
' StartScan runs two passes. The first is a flag-gated pass over known user and system folders
' (ScanUserFolders, ScanFolder, ScanDataFolder). The second is a tree pass (ScanLocation,
' ScanTree, then ScanFiles and ScanFolders recursing) driven by ScanContext.Options. RunScan
' separately covers temp folders, start menu folders without content and empty program folders.
' Recursive folder checks report back through the instance flags FolderHasContent and
' FolderIsEmpty, which callers read right after the call, so those checks must not run
' concurrently. Nearly every method rethrows FatalException and logs any other exception, so one
' unreadable path does not end the whole scan.
Imports System.IO
Imports Microsoft.Win32

Namespace App.Settings
    Public Class FileSystemScanner
        Inherits ScanBase(Of ScanResult)
        ''' <summary>
        ''' Only the first character of location is used later: the user-folder and data-folder
        ''' passes compare it with the first character of each candidate path to stay on the same
        ''' drive.
        ''' </summary>
        Public Sub New(ByVal location As String)
            MyBase.New()

            ScanRoot = location
            ' Four slots, filled by Report in the order path, size, category, description.
            CurrentRow = New String(3) {}
            LeftoverPatterns = New ArrayList
            FolderIsEmpty = True


            ' These two patterns are the whole list read by MatchesLeftoverPattern, which matches
            ' them with Like against a folder's own name.
            LeftoverPatterns.Add(Literals.LeftoverPattern1)
            LeftoverPatterns.Add(Literals.LeftoverPattern2)


            ' CheckAccess returns a constant True, so the AccessFileName test in IsTargetFile
            ' depends only on the file name.
            CanAccessAll = CheckAccess()
        End Sub

        Protected Overrides Sub StartScan()
            ' The user-folder pass runs first and only when the flag is set; the tree pass has its
            ' own independent switch.
            If FlagSetting.ReadFlagDefault(Literals.FileScanFlag) Then
                ScanUserFolders()
            End If

            If Not ScanContext.Options.SkipFileSystem Then
                ScanLocation(MyBase.ScanRoot)
            End If
        End Sub

        Private Sub ScanUserFolders()
            ' String.Concat treats a missing environment variable (Nothing) as empty, so the path
            ' then reduces to the literal alone and is normally dropped by ScanFolder's drive
            ' test.
            Dim recentDir As String = String.Concat(Environment.GetEnvironmentVariable(Literals.ProfileVariable), Literals.RecentFolder)
            ScanFolder(recentDir, Literals.RecentCategory)

            ' Registry.GetValue returns the supplied default when the value is missing and Nothing
            ' when the key is missing; a Nothing path throws on indexing inside ScanFolder and is
            ' logged there.
            Dim winPath As String = DirectCast(Registry.GetValue(Literals.FoldersKey, Literals.WindowsValue, Literals.NoValue), String)
            ScanFolder(winPath, Literals.WindowsCategory)

            'scan temp dir
            Dim TempDir As String = String.Concat(Environment.GetEnvironmentVariable(Literals.ProfileVariable), Literals.TempFolder)
            ScanFolder(TempDir, Literals.TempCategory)
            ' The three root temp folders are added only when the profile temp folder is on
            ' another drive than the scan root. Example: with the profile temp folder on D and the
            ' root on C, ScanFolder skips the D path, and the three C-based folders are scanned
            ' instead.
            If TempDir(0) <> MyBase.ScanRoot(0) Then
                ScanFolder(String.Concat(MyBase.ScanRoot(0), Literals.WindowsTempFolder), Literals.TempCategory)
                ScanFolder(String.Concat(MyBase.ScanRoot(0), Literals.RootTempFolder), Literals.TempCategory)
                ScanFolder(String.Concat(MyBase.ScanRoot(0), Literals.RootTmpFolder), Literals.TempCategory)
            End If


            'scan cookies dir
            Dim cookiesDir As String = DirectCast(Registry.GetValue(Literals.CookiesKey, Literals.CookiesValue, Literals.NoValue), String)
            ScanFolder(cookiesDir, Literals.CookiesCategory)

            Dim userRoot As String = String.Concat(MyBase.ScanRoot(0), Literals.UserRootFolder)
            ScanFolder(userRoot, Literals.UserRootCategory)

            Dim cacheDir As String = Environment.GetEnvironmentVariable(Literals.CacheVariable)
            ScanFolder(cacheDir, Literals.CacheCategory)

            'scan app data dir
            Dim appDataDir As String = DirectCast(Registry.GetValue(Literals.FoldersKey, Literals.AppDataValue, Literals.NoValue), String)
            ScanFolder(appDataDir, Literals.AppDataCategory)


            'scan documents and settings dir
            Dim docsdir As String = DirectCast(Registry.GetValue(Literals.FoldersKey, Literals.DocumentsValue, Literals.NoValue), String)
            ' The category passed here is the registry value name DocumentsValue, not a category
            ' literal like the other calls use.
            ScanFolder(docsdir, Literals.DocumentsValue)


            ' scan local app data
            Dim local As String = DirectCast(Registry.GetValue(Literals.FoldersKey, Literals.LocalAppDataValue, Literals.NoValue), String)
            ' The suffix is added only to a real value; Nothing or a one-character value goes to
            ' ScanFolder unchanged.
            If local IsNot Nothing AndAlso local.Length > 1 Then
                local &= Literals.LocalAppDataSuffix
            End If
            ScanFolder(local, Literals.LocalAppDataCategory)

            ' ScanDataFolder runs last and applies its own drive test against the profile
            ' variable.
            ScanDataFolder()
        End Sub

        ''' <summary>
        ''' Scans one level only: each file is reported on its own, and each direct subfolder is
        ''' reported once as a whole with its recursive size, without descending into it.
        ''' </summary>
        Private Sub ScanFolder(ByVal location As String, ByVal category As String)
            Try
                ' This is a case-sensitive character comparison, so a path "c:\x" against a root
                ' "C:\" is skipped as another drive.
                If location(0) <> MyBase.ScanRoot(0) Then Return
                Dim folder As New DirectoryInfo(location)
                If Not folder.Exists Then Return
                Dim files = folder.GetFiles()
                Dim file As FileInfo
                For Each file In files
                    Try
                        MyBase.StatusLabel.Text = file.FullName
                        MyBase.RefreshProgress()
                        ' The size is sent as a decimal string; Report parses it back to Int64.
                        Report(True, file.FullName, file.Length.ToString, String.Concat(category, Literals.FileCategorySuffix))
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
                ' The subfolder loop has no inner Try. If GetDirectorySize throws for one
                ' subfolder, the outer handler logs it and the remaining subfolders of this folder
                ' are not reported.
                Dim subFolders = folder.GetDirectories()
                Dim subFolder As DirectoryInfo
                For Each subFolder In subFolders
                    Report(False, subFolder.FullName, _
                        GetDirectorySize(subFolder).ToString, _
                        String.Concat(category, Literals.FolderCategorySuffix))
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Reports the data file under the profile folder and the files directly inside the data
        ''' folder, only when the profile is on the scan root's drive.
        ''' </summary>
        Private Sub ScanDataFolder()
            Try
                ' If the profile variable is missing, indexing Nothing throws and the whole method
                ' ends in the logged catch.
                If MyBase.ScanRoot(0) <> Environment.GetEnvironmentVariable(Literals.ProfileVariable)(0) Then Return
                Dim dataFile As String = String.Concat(Environment.GetEnvironmentVariable(Literals.ProfileVariable), Literals.DataFileName)
                Dim dataFileInfo As New FileInfo(dataFile)
                If dataFileInfo.Exists Then
                    Report(True, dataFile, dataFileInfo.Length.ToString, Literals.DataFileCategory)
                End If
                Dim dataFolder As String = String.Concat(Environment.GetEnvironmentVariable(Literals.ProfileVariable), Literals.DataFolderName)
                Dim folder As New DirectoryInfo(dataFolder)
                If Not folder.Exists Then Return
                Dim files = folder.GetFiles()
                Dim file As FileInfo
                ' With no per-file Try here, an error on one file ends the loop for the rest of
                ' the folder.
                For Each file In files
                    MyBase.StatusLabel.Text = file.FullName
                    MyBase.RefreshProgress()
                    Me.Report(True, file.FullName, file.Length.ToString, Literals.DataFolderCategory)
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the function's own name as the running total, which starts at 0, and adds every
        ''' file length in the tree through recursion. Example: files of 100 and 50 bytes plus a
        ''' subfolder holding 25 bytes give 175. It catches nothing, so any access error goes to the
        ''' caller.
        ''' </summary>
        Public Shared Function GetDirectorySize(ByVal folder As DirectoryInfo) As Long
            Dim file As FileInfo
            Dim subFolder As DirectoryInfo
            Dim files = folder.GetFiles
            For Each file In files
                GetDirectorySize += file.Length
            Next

            Dim subFolders = folder.GetDirectories
            For Each subFolder In subFolders
                GetDirectorySize += GetDirectorySize(subFolder)
            Next
        End Function

        ''' <summary>
        ''' Central sink for every find: it builds the ScanResult, adds it to the base collection
        ''' and counts it.
        ''' </summary>
        Private Sub Report(ByVal isFile As Boolean, _
                       ByVal fullPath As String, _
                       ByVal size As String, _
                       ByVal category As String)


            Try

                ' IsReporting stays raised only while the result is built. The reset after the Try
                ' runs after logged errors, but a rethrown FatalException skips it.
                MyBase.IsReporting = True

                CurrentRow(0) = fullPath
                CurrentRow(1) = size
                CurrentRow(2) = category
                CurrentRow(3) = ScanContext.Tools.Describe(fullPath)

                ' size must parse as Int64. For example, "1024" gives 1024, while "1.5" or a
                ' non-numeric string throws FormatException. That exception is logged, so nothing
                ' is added and FoundCount is unchanged, though CurrentRow already holds the new
                ' values.
                Dim result As New ScanResult(isFile, fullPath, size, System.Convert.ToInt64(size), category, ScanContext.Tools.Describe(fullPath))

                MyBase.AddResult(result)
                MyBase.FoundCount += 1

                MyBase.RefreshProgress()
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try


            MyBase.IsReporting = False
        End Sub


        ''' <summary>
        ''' Gate used by ScanFiles and ScanTempFiles. On any logged error the result stays False.
        ''' </summary>
        Private Function IsTargetFile(ByVal filePath As String) As Boolean
            IsTargetFile = False
            Try
                Dim fileName As String = System.IO.Path.GetFileName(filePath).ToLower

                ' AccessFileName is accepted outright, with no signature or version checks.
                If fileName = Literals.AccessFileName AndAlso CanAccessAll Then Return True

                ' Any name other than the two checked names is rejected. Together with
                ' AccessFileName, only three lowercased file names can ever pass this gate.
                If fileName <> Literals.CheckedFileName1 AndAlso
                        fileName <> Literals.CheckedFileName2 Then Return False


                ' Both checks run before the options are read, even when only one of them matters.
                Dim signed As Boolean = ScanContext.Tools.HasSignature(filePath)
                Dim versioned As Boolean = ScanContext.Tools.HasVersionInfo(filePath)


                ' With signature required only, an unsigned file is a target. With version info
                ' required only, a file without version info is a target.
                If ScanContext.Options.RequireSignature And Not ScanContext.Options.RequireVersionInfo Then
                    If Not (signed) Then IsTargetFile = True
                ElseIf Not ScanContext.Options.RequireSignature And ScanContext.Options.RequireVersionInfo Then
                    If Not (versioned) Then IsTargetFile = True
                ElseIf ScanContext.Options.RequireSignature And ScanContext.Options.RequireVersionInfo Then
                    ' With both required, either a signature or version info alone keeps the file
                    ' from being a target.
                    If Not (signed Or versioned) Then
                        IsTargetFile = True
                    End If
                ElseIf Not ScanContext.Options.RequireSignature And Not ScanContext.Options.RequireVersionInfo Then
                    ' With neither required, every file with a checked name is a target.
                    Return True
                Else
                    Return False
                End If
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Function

        ''' <summary>
        ''' Decides whether an empty folder may be reported. It excludes system or protected paths
        ''' and any path whose lowercased text contains one of the five literal markers or names;
        ''' InStr returns 0 when a marker is absent.
        ''' </summary>
        Private Shared Function IsOrphanCandidate(ByVal folder As String) As Boolean
            IsOrphanCandidate = False
            Try
                If Not (
                ScanContext.Tools.IsSystemPath(folder) OrElse
                 ScanContext.Tools.IsProtected(folder) OrElse
                 InStr(folder.ToLower, Literals.IgnoredMarker1) <> 0 OrElse
                 InStr(folder.ToLower, Literals.IgnoredMarker2) <> 0) Then

                    If Not (InStr(folder.ToLower, Literals.IgnoredName1) <> 0 OrElse InStr(folder.ToLower, Literals.IgnoredMarker3) <> 0) Then
                        IsOrphanCandidate = True
                    End If
                End If

            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try

        End Function
        ''' <summary>
        ''' Constant True; see the constructor.
        ''' </summary>
        Private Shared Function CheckAccess() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Depth-first search of the tree below folder for content. Exit Sub leaves only the
        ''' current level, so each parent loop tests FolderHasContent after the recursive call to
        ''' unwind. Example: for A\B\C where C holds two files, CheckFolder(C) returns True and B's
        ''' level exits; A's loop then sees the flag set and exits too.
        ''' </summary>
        Private Sub CheckSubfolders(ByVal folder As String)
            Try

                For Each subFolder As String In IO.Directory.GetDirectories(
                                       folder
                                       )
                    Try
                        If CheckFolder(subFolder) Then Exit Sub
                        Me.CheckSubfolders(subFolder)
                        If FolderHasContent Then Exit Sub
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Content means exactly one file that is not the placeholder, or more than one file; zero
        ''' files or the placeholder alone leave FolderHasContent False. Directory.GetFiles returns
        ''' full paths, so the placeholder comparison is against the lowercased file name. On a
        ''' non-fatal error this returns False and leaves FolderHasContent unchanged.
        ''' </summary>
        Private Function CheckFolder(ByVal folder As String) As Boolean

            CheckFolder = False

            Try
                ' The condition is true when there is exactly one file and it is not the
                ' placeholder. Each Directory.GetFiles call reads the directory anew, up to three
                ' times per call.
                If Not (IO.Directory.GetFiles(
                                        folder
                                        ).Length <> 1 OrElse
                                        IO.Path.GetFileName(IO.Directory.GetFiles(
                                        folder
                                        )(0)).ToLower = Literals.PlaceholderFile) Then
                    FolderHasContent = True
                    Return True
                End If

                If IO.Directory.GetFiles(
                  folder
                  ).Length > 1 Then
                    FolderHasContent = True
                    Return True
                End If

                ' Every True path returns at once and callers stop at the first True, so during a
                ' search this reset only replaces a False.
                FolderHasContent = False
                CheckFolder = False

            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try

        End Function

        ''' <summary>
        ''' Reports each given folder whose own files and whole subtree hold no content, as judged
        ''' by CheckFolder.
        ''' </summary>
        Private Sub ScanShortcutFolders(ByVal folders As IEnumerable(Of String))
            Try
                Dim folder As String
                For Each folder In folders

                    Try
                        ' The flag is shared across folders and across recursion, so it is cleared
                        ' for each folder before the search.
                        FolderHasContent = False
                        If Not CheckFolder(
                                folder
                                ) Then CheckSubfolders(
                                folder
                                )

                        ' If the subtree cannot be listed, the error is logged with the flag still
                        ' False, so the folder is reported.
                        If Not FolderHasContent Then
                            Report(False, folder, Literals.ZeroSize, Literals.StartMenuCategory)
                        End If
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        Private Function IsBrokenShortcut(ByVal shortcutPath As String) As Boolean
            IsBrokenShortcut = False

            Try
                If IO.Path.GetExtension(shortcutPath).ToLower = Literals.ShortcutExtension Then
                    ' CurrentShortcut is an instance field that is overwritten on each call and
                    ' keeps the last shortcut examined.
                    CurrentShortcut = New PathItem(shortcutPath)
                    ' Targets starting with InvalidPrefix are never reported, nor targets that
                    ' exist as a file or a folder. Before reporting, the target is also tried on the
                    ' shortcut's own drive: for a target "E:\app\x.exe" and a shortcut on C,
                    ' "C:\app\x.exe" is checked too. An empty target makes the index throw; that is
                    ' logged and the shortcut counts as not broken.
                    If (CurrentShortcut.TargetPath(0) <> Literals.InvalidPrefix AndAlso Not IO.File.Exists(CurrentShortcut.TargetPath) AndAlso Not IO.Directory.Exists(CurrentShortcut.TargetPath)) AndAlso Not IO.File.Exists(String.Concat(shortcutPath(0), CurrentShortcut.TargetPath.Remove(0, 1))) AndAlso Not IO.Directory.Exists(String.Concat(shortcutPath(0), CurrentShortcut.TargetPath.Remove(0, 1))) Then
                        IsBrokenShortcut = True
                    End If
                End If

            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try

        End Function

        ''' <summary>
        ''' Matches the file's name against each option pattern with the VB Like operator, after
        ''' lowercasing both sides. Example: "Setup.EXE" matches "*.exe". A pattern that throws is
        ''' logged, and the next pattern is tried.
        ''' </summary>
        Private Shared Function MatchesFilePattern(ByVal filePath As String) As Boolean
            MatchesFilePattern = False
            Dim pattern As String
            If ScanContext.Options.FilePatterns Is Nothing OrElse ScanContext.Options.FilePatterns.Count = 0 Then Return False
            Try
                For Each pattern In ScanContext.Options.FilePatterns
                    Try

                        If IO.Path.GetFileName(filePath).ToLower Like pattern.ToLower Then Return True

                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Function

        ''' <summary>
        ''' A folder is excluded when any configured path occurs anywhere in it, ignoring case. When
        ''' temp scanning is on, temp folders are also excluded so that only RunScan's temp pass
        ''' reports them.
        ''' </summary>
        Private Shared Function IsExcluded(ByVal folder As String) As Boolean
            IsExcluded = False
            Dim excludedPath As String
            Try
                ' If ExcludedPaths is Nothing, the For Each throws and the error is logged. The
                ' result stays False, and the temp check below still runs.
                For Each excludedPath In ScanContext.Options.ExcludedPaths
                    Try
                        ' This is a substring test, so an excluded "\cache" also excludes
                        ' "d:\x\cachefiles\y".
                        If InStr(folder.ToLower, excludedPath.ToLower) > 0 Then
                            Return True
                        End If
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try

            If ScanContext.Options.ScanTempFolders Then
                Try
                    ' The second path is the parent of the system directory joined with
                    ' TempFolder, the same folder that RunScan passes to ScanTempLocation.
                    If InStr(folder.ToLower, IO.Path.GetTempPath.ToLower) > 0 OrElse
                    InStr(folder.ToLower, String.Concat(IO.Directory.GetParent(Environment.SystemDirectory), Literals.TempFolder).ToLower) > 0 Then
                        IsExcluded = True
                    Else
                        Return False
                    End If
                Catch exc As FatalException
                    Throw
                Catch exc As Exception
                    ErrorLogger.Log(exc)
                End Try
            End If

        End Function

        ''' <summary>
        ''' Returns True when the folder's last path segment matches one of the leftover patterns
        ''' with Like, ignoring case.
        ''' </summary>
        Private Function MatchesLeftoverPattern(ByVal folder As String) As Boolean
            MatchesLeftoverPattern = False
            Dim pattern As String
            Try

                For Each pattern In LeftoverPatterns
                    Try
                        If Not IO.Path.GetFileName(folder).ToLower Like pattern.ToLower Then Continue For
                        MatchesLeftoverPattern = True
                        Exit For
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Function

        ''' <summary>
        ''' Recurses through every subfolder, running ScanTempFiles at each level.
        ''' </summary>
        Private Sub ScanTempTree(ByVal folder As String)
            Try
                For Each subFolder As String In IO.Directory.GetDirectories(
                                       folder
                                       )
                    ' The recursion is inside this test, so a subfolder whose lowercased path
                    ' contains the marker is skipped together with all its descendants.
                    If InStr(subFolder.ToLower, Literals.SkippedFolderMarker) = 0 Then
                        Try
                            ScanTempFiles(
                               subFolder
                               )
                            Me.ScanTempTree(
                                    subFolder
                                    )
                        Catch exc As FatalException
                            Throw
                        Catch exc As Exception
                            ErrorLogger.Log(exc)
                        End Try
                    End If
                    ' Progress refreshes for every subfolder, including skipped ones.
                    MyBase.RefreshProgress()

                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Reports the files directly in folder that pass IsTargetFile, with at most one report per
        ''' file.
        ''' </summary>
        Private Sub ScanFiles(ByVal folder As String)
            Try
                For Each filePath As String In IO.Directory.GetFiles(
                                       folder,
                                       Literals.SearchPattern
                                       )

                    Try

                        MyBase.StatusLabel.Text = filePath
                        MyBase.RefreshProgress()

                        ' The order of tests decides the category: a pattern match wins, then a
                        ' broken shortcut, then a zero-size file.
                        If IsTargetFile(filePath) Then
                            If MatchesFilePattern(filePath) Then
                                ' The category comes from the uppercased extension without its
                                ' dot; for example, "a.log" gives "LOG" plus the suffix. For a
                                ' file with no extension, Remove(0, 1) on the empty extension
                                ' throws ArgumentOutOfRangeException, which is logged, and the
                                ' file is not reported.
                                Report(True, filePath, _
                                    ScanContext.Tools.GetFileSize(filePath), _
                                    String.Concat(
                                    IO.Path.GetExtension(filePath).ToUpper.Remove(0, 1),
                                    Literals.FileCategorySuffix
                                    ))
                            Else
                                If ScanContext.Options.ScanShortcuts AndAlso IsBrokenShortcut(filePath) Then
                                    Report(True, filePath, ScanContext.Tools.GetFileSize(filePath), Literals.BrokenShortcutCategory)
                                ElseIf ScanContext.Options.ScanZeroSizeFiles AndAlso ScanContext.Tools.GetFileSize(filePath) = 0.0 AndAlso InStr(filePath.ToLower, Literals.ZeroSizeExclusion) = 0 Then
                                    Report(True, filePath, Literals.ZeroSize, Literals.ZeroSizeCategory)
                                End If
                            End If

                            MyBase.RefreshProgress()
                        End If
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Unlike ScanFiles, this applies no pattern or option tests beyond IsTargetFile. TrimStart
        ''' leaves an empty extension empty, so an extensionless file gets the suffix alone as its
        ''' category.
        ''' </summary>
        Private Sub ScanTempFiles(ByVal folder As String)
            Try
                For Each filePath As String In IO.Directory.GetFiles(
                                       folder
                                       )
                    MyBase.StatusLabel.Text = filePath
                    MyBase.RefreshProgress()
                    Try
                        If IsTargetFile(filePath) Then
                            Report(True, filePath, ScanContext.Tools.GetFileSize(filePath), String.Concat(
                                    IO.Path.GetExtension(filePath).ToUpper.TrimStart("."c),
                                    Literals.FileCategorySuffix))
                        End If
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                    MyBase.RefreshProgress()
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Sets FolderIsEmpty True only when no file exists anywhere in the tree; empty subfolders
        ''' are allowed. Example: a folder whose only content is an empty subfolder is empty.
        ''' </summary>
        Private Sub CheckEmptyFolder(ByVal folder As String)
            Dim subFolder As String
            Try


                ' Each call first overwrites the flag from its own file list, so callers need not
                ' reset it beforehand.
                If IO.Directory.GetFiles(
                                         folder
                                         ).Length > 0 Then
                    FolderIsEmpty = False
                Else
                    FolderIsEmpty = True
                End If
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
                ' A folder whose files cannot be listed counts as not empty, so it is never
                ' reported as empty.
                FolderIsEmpty = False
            End Try

            Try
                For Each subFolder In IO.Directory.GetDirectories(
                                       folder
                                       )
                    Try
                        ' This reads the result left by the previous recursive call and stops at
                        ' the first file found.
                        If Not FolderIsEmpty Then Return

                        CheckEmptyFolder(
                           subFolder
                           )
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Scans the root's own files and then its subfolders. The root itself is never tested as a
        ''' leftover or as empty.
        ''' </summary>
        Private Sub ScanTree(ByVal folder As String)
            Me.ScanFiles(folder)
            Me.ScanFolders(folder)

        End Sub

        ''' <summary>
        ''' Scans the per-user start menu and its Programs folder, then derives and scans the
        ''' all-users equivalents. Any error that escapes a step ends the remaining steps; the
        ''' per-user scans run first.
        ''' </summary>
        Private Sub ScanProgramsMenu()
            Try


                Dim allUsersStartMenu, allUsersPrograms, startMenu, programs, startMenuPath, programsPath As String
                Dim startMenuFolders(), programsFolders() As String

                ' The start menu is taken as the parent of the Programs folder.
                startMenu = IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString
                startMenuFolders = IO.Directory.GetDirectories(startMenu)
                Me.ScanShortcutFolders(startMenuFolders)

                programs = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
                programsFolders = IO.Directory.GetDirectories(programs)
                Me.ScanShortcutFolders(programsFolders)


                If InStr(startMenu, String.Concat(Literals.Separator, Environment.UserName, Literals.Separator)) > 0 Then

                    ' Replace changes every occurrence of the user name, matching case.
                    allUsersStartMenu = startMenu.Replace(Environment.UserName, Literals.AllUsersName)
                    allUsersPrograms = programs.Replace(Environment.UserName, Literals.AllUsersName)
                Else
                    startMenuPath = Literals.PathStart
                    programsPath = Literals.PathStart


                    ' The fallback rebuilds each path from PathStart, segment by segment, putting
                    ' AllUsersSegment in place of any segment that contains the user name.
                    Dim startMenuParts() As String = startMenu.Split("\")
                    Dim programsParts() As String = programs.Split("\")
                    Dim index As Int16

                    For index = 0 To CShort(startMenuParts.Length - 1)
                        Try
                            ' InStr matches substrings, so for user "user1" a segment "user1.old"
                            ' is replaced as well.
                            If InStr(startMenuParts(index), Environment.UserName) > 0 Then
                                startMenuPath &= Literals.AllUsersSegment
                            Else
                                startMenuPath = String.Concat(startMenuPath, startMenuParts(index), Literals.Separator)
                            End If
                        Catch exc As FatalException
                            Throw
                        Catch exc As Exception
                            ErrorLogger.Log(exc)
                        End Try
                    Next
                    allUsersStartMenu = startMenuPath

                    For index = 0 To CShort(programsParts.Length - 1)
                        Try
                            If InStr(programsParts(index), Environment.UserName) > 0 Then
                                programsPath &= Literals.AllUsersSegment
                            Else
                                programsPath = String.Concat(programsPath, programsParts(index), Literals.Separator)
                            End If
                        Catch exc As FatalException
                            Throw
                        Catch exc As Exception
                            ErrorLogger.Log(exc)
                        End Try
                    Next
                    allUsersPrograms = programsPath

                End If

                Dim allUsersStartMenuFolders() As String
                ' A missing all-users folder throws here and the error is logged; the all-users
                ' Programs scan below is then skipped.
                allUsersStartMenuFolders = IO.Directory.GetDirectories(allUsersStartMenu)
                Me.ScanShortcutFolders(allUsersStartMenuFolders)

                Dim allUsersProgramsFolders() As String
                allUsersProgramsFolders = IO.Directory.GetDirectories(allUsersPrograms)
                Me.ScanShortcutFolders(allUsersProgramsFolders)

            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try

        End Sub

        ''' <summary>
        ''' Recursive tree pass. Each subfolder is either reported as a leftover, reported as empty,
        ''' or descended into; system and excluded folders are skipped with their whole subtree.
        ''' </summary>
        Private Sub ScanFolders(ByVal folder As String)
            Try

                Dim subFolder As String

                For Each subFolder In System.IO.Directory.GetDirectories(folder)
                    Try

                        If ScanContext.Tools.IsSystemPath(subFolder) OrElse IsExcluded(subFolder) Then GoTo NextFolder

                        Try
                            ' A leftover match is reported with its full size and not descended
                            ' into, so nothing below it is reported separately.
                            If (ScanContext.Options.ScanLeftovers AndAlso MatchesLeftoverPattern(subFolder)) Then

                                Report(False, subFolder, ScanContext.Tools.GetFolderSize(subFolder), Literals.LeftoverCategory)

                                GoTo NextFolder
                            End If
                        Catch exc As FatalException
                            Throw
                        Catch exc As Exception
                            ErrorLogger.Log(exc)
                        End Try


                        If (ScanContext.Options.ScanEmptyFolders AndAlso IsOrphanCandidate(subFolder)) Then
                            Try
                                ' GetFileSystemEntries counts both files and folders, so only a
                                ' folder with nothing at all inside is reported here.
                                If IO.Directory.GetFileSystemEntries(subFolder).Length = 0 Then
                                    Report(False, subFolder, Literals.ZeroSize, Literals.EmptyFolderCategory)
                                    GoTo NextFolder
                                End If
                            Catch exc As FatalException
                                Throw
                            Catch exc As Exception
                                ErrorLogger.Log(exc)
                            End Try
                        End If

                        MyBase.RefreshProgress()


                        ' Folders that reach this point are searched file by file and then
                        ' recursed into.
                        Me.ScanFiles(subFolder)


                        Me.ScanFolders(subFolder)
                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try

' The label refreshes progress once per subfolder on every path, including skips and logged
' errors.
NextFolder:
                    MyBase.RefreshProgress()
                Next

            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

        ''' <summary>
        ''' Scans the temp folder's own files and then its whole tree.
        ''' </summary>
        Private Sub ScanTempLocation(ByVal folder As String)
            Me.StatusLabel.Text = folder
            MyBase.RefreshProgress()
            Me.ScanTempFiles(folder)
            Me.ScanTempTree(folder)

        End Sub

        ''' <summary>
        ''' Tree scanning needs at least one scan option set. The second check also returns when the
        ''' pattern list is Nothing or empty and only the start menu, program files or temp options
        ''' are set; RunScan handles those.
        ''' </summary>
        Public Sub ScanLocation(ByVal location As String)
            ' Example: with no patterns and only ScanProgramFiles set, the first check keeps
            ' canScan True, but the second check returns because none of its options are set.
            Dim canScan As Boolean = True
            If (ScanContext.Options.FilePatterns Is Nothing OrElse
                           ScanContext.Options.FilePatterns.Count = 0) AndAlso
                           ScanContext.Options.ScanStartMenu = False AndAlso
                           ScanContext.Options.ScanShortcuts = False AndAlso
                           ScanContext.Options.ScanEmptyFolders = False Then

                canScan = (ScanContext.Options.ScanProgramFiles OrElse ScanContext.Options.ScanTempFolders) OrElse _
                   (ScanContext.Options.ScanLeftovers OrElse ScanContext.Options.ScanZeroSizeFiles)
            End If

            If Not canScan Then Return


            If (ScanContext.Options.FilePatterns Is Nothing OrElse ScanContext.Options.FilePatterns.Count <= 0) AndAlso Not ScanContext.Options.ScanShortcuts AndAlso Not ScanContext.Options.ScanEmptyFolders AndAlso
                Not ScanContext.Options.ScanLeftovers AndAlso Not ScanContext.Options.ScanZeroSizeFiles Then Return

            Me.ScanTree(location)
        End Sub

        ''' <summary>
        ''' Runs the temp, start menu and program-folder passes, each independently switched by an
        ''' option. StartScan does not call this method.
        ''' </summary>
        Public Sub RunScan()
            If ScanContext.Options.ScanTempFolders Then
                ScanTempLocation(IO.Path.GetTempPath)
                ScanTempLocation(String.Concat(IO.Directory.GetParent(Environment.SystemDirectory), Literals.TempFolder))
            End If
            If ScanContext.Options.ScanStartMenu Then ScanProgramsMenu()
            If ScanContext.Options.ScanProgramFiles Then ScanProgramFolders()
        End Sub

        ''' <summary>
        ''' Reports each top-level Program Files folder whose tree holds no file.
        ''' </summary>
        Private Sub ScanProgramFolders()
            Dim programFiles, folder As String
            Dim folders() As String
            programFiles = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            Try

                folders = IO.Directory.GetDirectories(programFiles)
                For Each folder In folders
                    Try

                        ' The condition skips folders named IgnoredName1, IgnoredName2 or
                        ' IgnoredName3, compared in lowercase.
                        If Not (IO.Path.GetFileName(folder).ToLower <> Literals.IgnoredName1 AndAlso _
                                IO.Path.GetFileName(folder).ToLower <> Literals.IgnoredName2) OrElse IO.Path.GetFileName(folder).ToLower = Literals.IgnoredName3 Then Continue For
                        MyBase.StatusLabel.Text = folder
                        MyBase.RefreshProgress()
                        ' CheckEmptyFolder sets FolderIsEmpty on entry, so the value tested next
                        ' belongs to this folder alone.
                        Me.CheckEmptyFolder(folder)
                        If FolderIsEmpty Then
                            Me.Report(False, folder, Literals.ZeroSize, Literals.EmptyProgramFolderCategory)
                        End If

                    Catch exc As FatalException
                        Throw
                    Catch exc As Exception
                        ErrorLogger.Log(exc)
                    End Try
                Next
            Catch exc As FatalException
                Throw
            Catch exc As Exception
                ErrorLogger.Log(exc)
            End Try
        End Sub

    End Class
End Namespace
