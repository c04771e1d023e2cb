' Walks a drive and reports files and folders as ScanResult2 items through RaiseResultFound, each
' with a path, a size string and a description. StartScan first checks a fixed list of folders
' built from environment variables and registry values, keeping only those on rootPath's drive
' letter. It then calls ScanLocation, which recurses through rootPath and tests files and folders
' against the ScanOptions flags and pattern lists. RunSelectedScans runs separate passes over two
' temporary paths, Start Menu folders and Program Files. Each catch rethrows ControlFlowException,
' while other errors are logged and skip only the step that failed.
Imports System.IO
Imports Microsoft.Win32

Namespace RegistryScan
    Partial Public Class FileScanner
        Inherits ScanNotifier(Of ScanResult2)

        ''' <summary>
        ''' rootPath's first character is the drive letter that every location check compares
        ''' against. currentItem has four slots, indices 0 to 3, which each AddItem call refills.
        ''' folderPatterns holds the two Like patterns used by MatchesFolderPattern, and emptyFolder
        ''' is later overwritten by CheckEmptyFolder.
        ''' </summary>
        Public Sub New(ByVal root As String)
            Me.rootPath = root
            Me.currentItem = New String(3) {}
            Me.folderPatterns = New ArrayList
            Me.emptyFolder = True
            Me.folderPatterns.Add(Strings2.biz())
            Me.folderPatterns.Add(Strings2.bja())
            Me.includeSpecialFile = GetIncludeSpecialFile()
        End Sub

        ''' <summary>
        ''' The fixed folder pass runs only when ItemLabel.agz returns True for its string, and the
        ''' rootPath walk is skipped whenever ScanOptions.bbj is on. The two steps are independent,
        ''' so either, both or neither may run.
        ''' </summary>
        Protected Overrides Sub StartScan()
            If ItemLabel.agz(Strings2.biy()) Then
                Me.ScanWindowsTemp()
            End If
            If Not Utilities.ScanOptions.bbj Then
                Me.ScanLocation(Me.rootPath)
            End If
        End Sub

        ''' <summary>
        ''' Each candidate path is either an environment variable plus a suffix or a registry value,
        ''' and it goes with its own description to ScanTempFolder, which drops paths that are not
        ''' on rootPath's drive. Registry.GetValue returns its third argument when the value is
        ''' absent and Nothing when the key is absent. ScanTempFolder logs a Nothing or empty path
        ''' and moves on.
        ''' </summary>
        Private Sub ScanWindowsTemp()
            Dim userTemp As String = Environment.GetEnvironmentVariable(Strings2.bhv()) & Strings2.bib()
            Me.ScanTempFolder(userTemp, Strings2.bic())
            Dim registryTemp As String = DirectCast(Registry.GetValue(Strings2.bid(), Strings2.bie(), Strings2.bif()), String)
            Me.ScanTempFolder(registryTemp, Strings2.big())
            Dim windowsTemp As String = Environment.GetEnvironmentVariable(Strings2.bhv()) & Strings2.bgy()
            Me.ScanTempFolder(windowsTemp, Strings2.bih())
            ' When the variable-based path is on a different drive from rootPath, three more paths
            ' are formed on rootPath's own drive letter. Otherwise ScanTempFolder would reject
            ' everything derived from that variable.
            If windowsTemp.Chars(0) <> Me.rootPath.Chars(0) Then
                Me.ScanTempFolder(Me.rootPath.Chars(0) & Strings2.bii(), Strings2.bih())
                Me.ScanTempFolder(Me.rootPath.Chars(0) & Strings2.bij(), Strings2.bih())
                Me.ScanTempFolder(Me.rootPath.Chars(0) & Strings2.bik(), Strings2.bih())
            End If
            Dim systemTemp As String = DirectCast(Registry.GetValue(Strings2.bil(), Strings2.bim(), Strings2.bif()), String)
            Me.ScanTempFolder(systemTemp, Strings2.bin())
            Dim rootTemp As String = Me.rootPath.Chars(0) & Strings2.bio()
            Me.ScanTempFolder(rootTemp, Strings2.bip())
            Dim environmentTemp As String = Environment.GetEnvironmentVariable(Strings2.biq())
            Me.ScanTempFolder(environmentTemp, Strings2.bir())
            Dim cacheFolder As String = DirectCast(Registry.GetValue(Strings2.bid(), Strings2.bis(), Strings2.bif()), String)
            Me.ScanTempFolder(cacheFolder, Strings2.bit())
            Dim secondFolder As String = DirectCast(Registry.GetValue(Strings2.bid(), Strings2.biu(), Strings2.bif()), String)
            Me.ScanTempFolder(secondFolder, Strings2.biu())
            Dim thirdFolder As String = DirectCast(Registry.GetValue(Strings2.bid(), Strings2.biv(), Strings2.bif()), String)
            ' The suffix is added only to a value longer than one character. Nothing or a
            ' one-character value is passed on unchanged.
            If thirdFolder IsNot Nothing AndAlso thirdFolder.Length > 1 Then
                thirdFolder &= Strings2.biw()
            End If
            Me.ScanTempFolder(thirdFolder, Strings2.bix())
            ' ScanWindowsExtras runs last and makes its own drive check against the same
            ' environment variable.
            Me.ScanWindowsExtras()
        End Sub

        Private Sub ScanTempFolder(ByVal folderPath As String, ByVal description As String)
            Try
                ' Only a folder whose first character equals rootPath's first character is read,
                ' and the comparison is case-sensitive, so c and C differ. Example: with rootPath
                ' C:\, the path D:\x is skipped quietly, while a Nothing or empty path throws here
                ' and is logged.
                If folderPath.Chars(0) = Me.rootPath.Chars(0) Then
                    Dim folder As New DirectoryInfo(folderPath)
                    If folder.Exists Then
                        ' Only the folder's top-level files are listed, and each is reported with
                        ' its byte length.
                        Dim files As FileInfo() = folder.GetFiles
                        For Each fileItem As FileInfo In files
                            Try
                                Me.GetStatusLabel().Text = fileItem.FullName
                                Me.CheckRunning()
                                ' A ControlFlowException is rethrown past this file and out of
                                ' this folder. Any other error skips only this file.
                                Me.AddItem(True, fileItem.FullName, fileItem.Length.ToString, description & Strings2.bhf())
                            Catch ex As ControlFlowException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                            End Try
                        Next
                        ' Subfolders are not searched. Each one becomes a single folder item,
                        ' sized by FolderSize. That call is outside any per-item Try, so an error
                        ' while sizing one subfolder reaches the outer catch and ends this loop
                        ' for the remaining subfolders.
                        Dim subFolders As DirectoryInfo() = folder.GetDirectories
                        For Each subFolder As DirectoryInfo In subFolders
                            Me.AddItem(False, subFolder.FullName, FolderSize(subFolder).ToString, description & Strings2.bia())
                        Next
                    End If
                End If
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        Private Sub ScanWindowsExtras()
            Try
                ' Runs only when rootPath shares its first character with the variable's path. It
                ' reports one file if it exists, then every top-level file of one folder. There is
                ' no per-file Try, so an error on one file stops the rest of that folder.
                If Me.rootPath.Chars(0) = Environment.GetEnvironmentVariable(Strings2.bhv()).Chars(0) Then
                    Dim extraFile As String = Environment.GetEnvironmentVariable(Strings2.bhv()) & Strings2.bhw()
                    Dim extraInfo As New FileInfo(extraFile)
                    If extraInfo.Exists Then
                        Me.AddItem(True, extraFile, extraInfo.Length.ToString, Strings2.bhx())
                    End If
                    Dim extraFolder As String = Environment.GetEnvironmentVariable(Strings2.bhv()) & Strings2.bhy()
                    Dim folder As New DirectoryInfo(extraFolder)
                    If folder.Exists Then
                        Dim files As FileInfo() = folder.GetFiles
                        For Each fileItem As FileInfo In files
                            Me.GetStatusLabel().Text = fileItem.FullName
                            Me.CheckRunning()
                            Me.AddItem(True, fileItem.FullName, fileItem.Length.ToString, Strings2.bhz())
                        Next
                    End If
                End If
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Adds up the bytes of every file in the folder and in all its subfolders. Example: files
        ''' of 100 and 50 bytes plus a subfolder holding a 25-byte file give 175. It catches
        ''' nothing, so an unreadable folder anywhere below makes the whole call throw.
        ''' </summary>
        Public Shared Function FolderSize(ByVal folder As DirectoryInfo) As Long
            Dim size As Long = 0
            Dim files As FileInfo() = folder.GetFiles
            For Each fileItem As FileInfo In files
                size += fileItem.Length
            Next
            Dim subFolders As DirectoryInfo() = folder.GetDirectories
            For Each subFolder As DirectoryInfo In subFolders
                size += FolderSize(subFolder)
            Next
            Return size
        End Function

        ''' <summary>
        ''' The four currentItem slots receive the path, the size, the description and
        ''' PathHelper.bao(path), and the same values build the ScanResult2. The size string must
        ''' parse as a whole number for Convert.ToInt64; if it does not, the error is logged and
        ''' nothing is raised or counted. isAdding is cleared after normal completion or a logged
        ''' error, but not when ControlFlowException is rethrown.
        ''' </summary>
        Private Sub AddItem(ByVal isFile As Boolean, ByVal itemPath As String, ByVal size As String, ByVal description As String)
            Try
                Me.isAdding = True
                Me.currentItem(0) = itemPath
                Me.currentItem(1) = size
                Me.currentItem(2) = description
                Me.currentItem(3) = Utilities.PathHelper.bao(itemPath)
                Dim result As New ScanResult2(isFile, itemPath, size, Convert.ToInt64(size), description, Utilities.PathHelper.bao(itemPath))
                Me.RaiseResultFound(result)
                Me.resultCount += 1
                Me.CheckRunning()
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Me.isAdding = False
        End Sub

        ''' <summary>
        ''' The lowered file name bhs passes when includeSpecialFile is set, and bht or bhu are
        ''' always refused. After that the options decide which results must be False: with only
        ''' bbc, Hn must be False; with only bbd, Hd must be False; with both, both must be False;
        ''' with neither, every file passes. Example: bbc on, bbd off and Hn True gives False. An
        ''' error gives False.
        ''' </summary>
        Private Function IsFileAllowed(ByVal filePath As String) As Boolean
            Dim allowed As Boolean = False
            Try
                Dim fileName As String = Path.GetFileName(filePath).ToLower
                If (fileName = Strings2.bhs()) AndAlso Me.includeSpecialFile Then
                    Return True
                End If
                If (fileName = Strings2.bht()) OrElse (fileName = Strings2.bhu()) Then
                    Return False
                End If
                ' Both checks run on every call, even when the options use only one of them or
                ' neither.
                Dim firstCheck As Boolean = Utilities.PathHelper.Hn(filePath)
                Dim secondCheck As Boolean = Utilities.PathHelper.Hd(filePath)
                If Utilities.ScanOptions.bbc And Not Utilities.ScanOptions.bbd Then
                    If Not firstCheck Then
                        allowed = True
                    End If
                    Return allowed
                End If
                If Not Utilities.ScanOptions.bbc And Utilities.ScanOptions.bbd Then
                    If Not secondCheck Then
                        allowed = True
                    End If
                    Return allowed
                End If
                If Utilities.ScanOptions.bbc And Utilities.ScanOptions.bbd Then
                    If Not firstCheck And Not secondCheck Then
                        allowed = True
                    End If
                    Return allowed
                End If
                If Not Utilities.ScanOptions.bbc And Not Utilities.ScanOptions.bbd Then
                    Return True
                End If
                allowed = False
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Return allowed
        End Function

        ''' <summary>
        ''' Returns True only when PathHelper.bar and bap both return False and the lowered path
        ''' contains none of bhp, bhq, bgt and bhr, since InStr gives 0 when a string is absent. An
        ''' error is logged and the answer stays False, so the folder is not reported as empty.
        ''' </summary>
        Private Shared Function IsRemovableFolder(ByVal folderPath As String) As Boolean
            Dim removable As Boolean = False
            Try
                If (Not Utilities.PathHelper.bar(folderPath)) AndAlso (Not Utilities.PathHelper.bap(folderPath)) AndAlso (InStr(folderPath.ToLower, Strings2.bhp()) = 0) AndAlso (InStr(folderPath.ToLower, Strings2.bhq()) = 0) AndAlso (InStr(folderPath.ToLower, Strings2.bgt()) = 0) AndAlso (InStr(folderPath.ToLower, Strings2.bhr()) = 0) Then
                    removable = True
                End If
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Return removable
        End Function

        ''' <summary>
        ''' Always True, so IsFileAllowed always lets the bhs file name through.
        ''' </summary>
        Private Shared Function GetIncludeSpecialFile() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Depth-first; stops every level at the first subfolder that HasFiles accepts.
        ''' </summary>
        Private Sub SearchSubfolders(ByVal folderPath As String)
            Try
                For Each subFolder As String In Directory.GetDirectories(folderPath)
                    Try
                        If Me.HasFiles(subFolder) Then Return
                        Me.SearchSubfolders(subFolder)
                        ' After the recursive call, foundFiles is True only if some deeper
                        ' HasFiles call accepted a folder, because each rejecting call resets it
                        ' to False. Because each enclosing level makes the same test after its own
                        ' recursive call, the return also stops the sibling loops above.
                        If Me.foundFiles Then Return
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' A folder has files when it holds two or more, or exactly one whose lowered file name
        ''' differs from bho. GetFiles returns full paths, so the file name is taken from the path.
        ''' foundFiles is set to the same answer; on error it is left unchanged and False is
        ''' returned.
        ''' </summary>
        Private Function HasFiles(ByVal folderPath As String) As Boolean
            Dim result As Boolean = False
            Try
                ' Directory.GetFiles lists only top-level files; deeper files are found by
                ' SearchSubfolders. Example: a folder holding just one file named bho fails both
                ' tests and answers False.
                If (Directory.GetFiles(folderPath).Length = 1) AndAlso (Path.GetFileName(Directory.GetFiles(folderPath)(0)).ToLower <> Strings2.bho()) Then
                    Me.foundFiles = True
                    Return True
                End If
                If Directory.GetFiles(folderPath).Length > 1 Then
                    Me.foundFiles = True
                    Return True
                End If
                Me.foundFiles = False
                result = False
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Return result
        End Function

        Private Sub ScanProgramFolders(ByVal folders As IEnumerable(Of String))
            Try
                For Each folderPath As String In folders
                    Try
                        ' foundFiles is shared across folders. An error inside HasFiles leaves the
                        ' field unchanged, so resetting it here keeps the previous folder's True
                        ' from carrying over.
                        Me.foundFiles = False
                        If Not Me.HasFiles(folderPath) Then Me.SearchSubfolders(folderPath)
                        ' Example: folder A whose only subfolder B holds two files is not
                        ' reported. A whose only content is an empty subfolder is reported, with
                        ' size bgw and description bhn.
                        If Not Me.foundFiles Then Me.AddItem(False, folderPath, Strings2.bgw(), Strings2.bhn())
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Broken means three things: the target does not start with bhm, the target is missing as
        ''' a file and as a folder, and it is also missing with its first character replaced by the
        ''' shortcut's own first character. An empty target throws on index 0, which is logged and
        ''' counts as not broken.
        ''' </summary>
        Private Function IsBrokenShortcut(ByVal filePath As String) As Boolean
            Dim broken As Boolean = False
            Try
                ' Only files whose lowered extension equals bhl are opened as a ShortcutFile, and
                ' that instance stays in the shortcut field afterwards. Any other file answers
                ' False without being read.
                If Path.GetExtension(filePath).ToLower = Strings2.bhl() Then
                    Me.shortcut = New ShortcutFile(filePath)
                    ' Example of the last two tests: for a shortcut at E:\x\y whose target is
                    ' C:\app\tool, E:\app\tool is also tried before the shortcut counts as broken.
                    If (Me.shortcut.HR()(0) <> Strings2.bhm()) AndAlso (Not File.Exists(Me.shortcut.HR())) AndAlso (Not Directory.Exists(Me.shortcut.HR())) AndAlso (Not File.Exists(filePath.Chars(0) & Me.shortcut.HR().Remove(0, 1))) AndAlso (Not Directory.Exists(filePath.Chars(0) & Me.shortcut.HR().Remove(0, 1))) Then
                        broken = True
                    End If
                End If
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Return broken
        End Function

        ''' <summary>
        ''' Lowering both the file name and the pattern makes the Like match ignore case. Only the
        ''' file name is compared, not the folder part, and the first match ends the search.
        ''' Example: pattern *.BAK matches C:\a\Old.bak. A malformed pattern is logged and the next
        ''' one is tried.
        ''' </summary>
        Private Shared Function MatchesFilePattern(ByVal filePath As String) As Boolean
            Dim matched As Boolean = False
            ' A Nothing or empty pattern list short-circuits before enumeration.
            If Utilities.ScanOptions.bat Is Nothing OrElse Utilities.ScanOptions.bat.Count = 0 Then Return False
            Try
                Dim enumerator As IEnumerator = Utilities.ScanOptions.bat.GetEnumerator
                Do While enumerator.MoveNext
                    Dim pattern As String = CStr(enumerator.Current)
                    Try
                        If Path.GetFileName(filePath).ToLower Like pattern.ToLower Then Return True
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Loop
                Return matched
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Return matched
        End Function

        ''' <summary>
        ''' An entry of ScanOptions.bau matches anywhere in the lowered path, not only as a whole
        ''' folder name. Example: the entry cache excludes both C:\Cache and C:\data\mycache\x.
        ''' </summary>
        Private Shared Function IsExcludedFolder(ByVal folderPath As String) As Boolean
            Dim excluded As Boolean = False
            Try
                ' bau is not checked for Nothing. A Nothing list throws here and is logged, and
                ' the bax test below still runs.
                Dim enumerator As IEnumerator = Utilities.ScanOptions.bau.GetEnumerator
                Do While enumerator.MoveNext
                    Dim part As String = CStr(enumerator.Current)
                    Try
                        If InStr(folderPath.ToLower, part.ToLower) > 0 Then Return True
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Loop
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            ' With bax on, folders under the two paths that RunSelectedScans passes to
            ' ScanTempPath are also excluded, which leaves them to that pass. Path.GetTempPath
            ' ends with a separator and listed folder paths do not, so this test matches folders
            ' below the temporary folder but not the folder itself.
            If Utilities.ScanOptions.bax Then
                Try
                    If (InStr(folderPath.ToLower, Path.GetTempPath.ToLower) <= 0) AndAlso (InStr(folderPath.ToLower, (Directory.GetParent(Environment.SystemDirectory).ToString & Strings2.bgy()).ToLower) <= 0) Then Return excluded
                    excluded = True
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            End If
            Return excluded
        End Function

        Private Function MatchesFolderPattern(ByVal folderPath As String) As Boolean
            Dim matched As Boolean = False
            Try
                ' Compares only the last segment of the path, lowered, against the two constructor
                ' patterns. A malformed pattern is logged and skipped.
                Dim enumerator As IEnumerator = Me.folderPatterns.GetEnumerator
                Do While enumerator.MoveNext
                    Dim pattern As String = CStr(enumerator.Current)
                    Try
                        If Path.GetFileName(folderPath).ToLower Like pattern.ToLower Then Return True
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Loop
                Return matched
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
            Return matched
        End Function

        ''' <summary>
        ''' This is the pre-order walk behind ScanTempPath: a subfolder's files are reported first,
        ''' then its own subfolders. A subfolder whose lowered path contains bhk is skipped together
        ''' with everything beneath it. An error inside one subfolder is logged and its siblings
        ''' still run.
        ''' </summary>
        Private Sub ScanSubfoldersAllFiles(ByVal folderPath As String)
            Try
                For Each subFolder As String In Directory.GetDirectories(folderPath)
                    If InStr(subFolder.ToLower, Strings2.bhk()) = 0 Then
                        Try
                            Me.ScanAllFiles(subFolder)
                            Me.ScanSubfoldersAllFiles(subFolder)
                        Catch ex As ControlFlowException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                        End Try
                    End If
                    Me.CheckRunning()
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Each file is checked in priority order: pattern match, then broken shortcut when bav is
        ''' on, then zero length when baw is on.
        ''' </summary>
        Private Sub ScanMatchingFiles(ByVal folderPath As String)
            Try
                ' Directory.GetFiles applies the bhg search pattern and returns top-level files
                ' only. ScanFolders provides the recursion.
                For Each filePath As String In Directory.GetFiles(folderPath, Strings2.bhg())
                    Try
                        Me.GetStatusLabel().Text = filePath
                        Me.CheckRunning()
                        If Me.IsFileAllowed(filePath) Then
                            If MatchesFilePattern(filePath) Then
                                ' A file with no extension yields an empty string, so Remove(0, 1)
                                ' throws and the file is logged and skipped. ScanAllFiles uses
                                ' TrimStart and keeps such files.
                                Me.AddItem(True, filePath, Utilities.PathHelper.Hu(filePath), Path.GetExtension(filePath).ToUpper.Remove(0, 1) & Strings2.bhf())
                            ElseIf Utilities.ScanOptions.bav AndAlso Me.IsBrokenShortcut(filePath) Then
                                Me.AddItem(True, filePath, Utilities.PathHelper.Hu(filePath), Strings2.bhh())
                            ElseIf Utilities.ScanOptions.baw AndAlso (CDbl(Utilities.PathHelper.Hu(filePath)) = 0) AndAlso (InStr(filePath.ToLower, Strings2.bhi()) = 0) Then
                                Me.AddItem(True, filePath, Strings2.bgw(), Strings2.bhj())
                            End If
                            Me.CheckRunning()
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        Private Sub ScanAllFiles(ByVal folderPath As String)
            Try
                ' Reports every top-level file that IsFileAllowed accepts, with no pattern test.
                ' Example: for C:\t\a.log the description is LOG followed by bhf. An error in the
                ' status update or in CheckRunning is outside the inner Try and ends the loop for
                ' this folder.
                For Each filePath As String In Directory.GetFiles(folderPath)
                    Me.GetStatusLabel().Text = filePath
                    Me.CheckRunning()
                    Try
                        If Me.IsFileAllowed(filePath) Then Me.AddItem(True, filePath, Utilities.PathHelper.Hu(filePath), Path.GetExtension(filePath).ToUpper.TrimStart("."c) & Strings2.bhf())
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                    Me.CheckRunning()
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' emptyFolder ends True only if no file was found in the tree, and descent stops once one
        ''' is found. An error in GetFiles sets it False.
        ''' </summary>
        Private Sub CheckEmptyFolder(ByVal folderPath As String)
            Try
                If Directory.GetFiles(folderPath).Length > 0 Then
                    Me.emptyFolder = False
                Else
                    Me.emptyFolder = True
                End If
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                Me.emptyFolder = False
            End Try
            Try
                For Each subFolder As String In Directory.GetDirectories(folderPath)
                    Try
                        ' One file anywhere ends the walk: once any call sets emptyFolder to
                        ' False, every enclosing loop returns before its next subfolder. Each call
                        ' overwrites the flag with its own folder's result on entry. A later empty
                        ' subfolder therefore cannot undo an earlier find, because it is never
                        ' reached.
                        If Not Me.emptyFolder Then Return
                        Me.CheckEmptyFolder(subFolder)
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' The starting folder's own files are tested first, and then ScanFolders recurses into its
        ''' subfolders. The starting folder itself is never tested against the folder patterns, the
        ''' exclusions or the emptiness check.
        ''' </summary>
        Private Sub ScanDrive(ByVal folderPath As String)
            Me.ScanMatchingFiles(folderPath)
            Me.ScanFolders(folderPath)
        End Sub

        ''' <summary>
        ''' Runs ScanProgramFolders over the subfolders of four locations in this order: the parent
        ''' of the Programs special folder, the Programs folder itself, and the two paths derived
        ''' from them. An error anywhere, such as a derived path that does not exist, is logged and
        ''' ends the rest of the method.
        ''' </summary>
        Private Sub ScanStartMenu()
            Try
                Dim allUsersParent As String
                Dim allUsersPrograms As String
                Dim userParent As String = Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString
                Dim userParentFolders As String() = Directory.GetDirectories(userParent)
                Me.ScanProgramFolders(userParentFolders)
                Dim userPrograms As String = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
                Dim userProgramFolders As String() = Directory.GetDirectories(userPrograms)
                Me.ScanProgramFolders(userProgramFolders)
                ' When the user name appears between two bhb strings, the two derived paths are
                ' made by replacing every occurrence of the user name with bhc.
                If InStr(userParent, Strings2.bhb() & Environment.UserName & Strings2.bhb()) > 0 Then
                    allUsersParent = userParent.Replace(Environment.UserName, Strings2.bhc())
                    allUsersPrograms = userPrograms.Replace(Environment.UserName, Strings2.bhc())
                Else
                    Dim parentPath As String = Strings2.bhd()
                    Dim programsPath As String = Strings2.bhd()
                    ' Otherwise each path is rebuilt segment by segment, starting from bhd. A
                    ' segment containing the user name becomes bhe, and any other segment is
                    ' appended followed by bhb. Example: the segments C:, Users, one holding the
                    ' user name, and Start give bhd C: bhb Users bhb bhe Start bhb.
                    Dim parentParts As String() = userParent.Split(New Char() {"\"c})
                    Dim programsParts As String() = userPrograms.Split(New Char() {"\"c})
                    For i As Short = 0 To CShort(parentParts.Length - 1)
                        Try
                            If InStr(parentParts(i), Environment.UserName) > 0 Then
                                parentPath &= Strings2.bhe()
                            Else
                                parentPath = parentPath & parentParts(i) & Strings2.bhb()
                            End If
                        Catch ex As ControlFlowException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                        End Try
                    Next
                    allUsersParent = parentPath
                    For j As Short = 0 To CShort(programsParts.Length - 1)
                        Try
                            If InStr(programsParts(j), Environment.UserName) > 0 Then
                                programsPath &= Strings2.bhe()
                            Else
                                programsPath = programsPath & programsParts(j) & Strings2.bhb()
                            End If
                        Catch ex As ControlFlowException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                        End Try
                    Next
                    allUsersPrograms = programsPath
                End If
                Dim allUsersParentFolders As String() = Directory.GetDirectories(allUsersParent)
                Me.ScanProgramFolders(allUsersParentFolders)
                Dim allUsersProgramFolders As String() = Directory.GetDirectories(allUsersPrograms)
                Me.ScanProgramFolders(allUsersProgramFolders)
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' A subfolder is ignored along with its whole subtree when PathHelper.bar returns True or
        ''' IsExcludedFolder matches. It is reported without being entered when bay is on and its
        ''' name matches a pattern. The same happens when baz is on, IsRemovableFolder accepts it
        ''' and it holds nothing at all. In every other case its files are scanned and the walk
        ''' descends.
        ''' </summary>
        Private Sub ScanFolders(ByVal folderPath As String)
            Try
                For Each subFolder As String In Directory.GetDirectories(folderPath)
                    Dim handled As Boolean = False
                    Try
                        If (Not Utilities.PathHelper.bar(subFolder)) AndAlso (Not IsExcludedFolder(subFolder)) Then
                            Try
                                If Utilities.ScanOptions.bay AndAlso Me.MatchesFolderPattern(subFolder) Then
                                    Me.AddItem(False, subFolder, Utilities.PathHelper.Hz(subFolder), Strings2.bgz())
                                    handled = True
                                End If
                            Catch ex As ControlFlowException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                            End Try
                            ' handled stays False if the pattern test throws, so such a folder
                            ' still goes on to the empty test and the descent.
                            If Not handled Then
                                If Utilities.ScanOptions.baz AndAlso IsRemovableFolder(subFolder) Then
                                    Try
                                        ' GetFileSystemEntries counts files and subfolders
                                        ' together, so a folder holding only an empty subfolder is
                                        ' not reported here. The walk enters it instead, and the
                                        ' inner folder can be reported.
                                        If Directory.GetFileSystemEntries(subFolder).Length = 0 Then
                                            Me.AddItem(False, subFolder, Strings2.bgw(), Strings2.bha())
                                            handled = True
                                        End If
                                    Catch ex As ControlFlowException
                                        Throw
                                    Catch ex As Exception
                                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                                    End Try
                                End If
                                If Not handled Then
                                    Me.CheckRunning()
                                    Me.ScanMatchingFiles(subFolder)
                                    Me.ScanFolders(subFolder)
                                End If
                            End If
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                    Me.CheckRunning()
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Reports every file in folderPath and its subfolders through ScanAllFiles and
        ''' ScanSubfoldersAllFiles, filtered only by IsFileAllowed. It has no Try, so an error from
        ''' the status update or from CheckRunning goes up to the caller.
        ''' </summary>
        Private Sub ScanTempPath(ByVal folderPath As String)
            Me.GetStatusLabel().Text = folderPath
            Me.CheckRunning()
            Me.ScanAllFiles(folderPath)
            Me.ScanSubfoldersAllFiles(folderPath)
        End Sub

        ''' <summary>
        ''' The first test returns when bat holds no pattern and all seven listed options are off.
        ''' The second test runs ScanDrive only when there are patterns or bav, baz, bay or baw is
        ''' on. Example: with bat empty and only bax on, the first test passes but the second fails,
        ''' so nothing is scanned here.
        ''' </summary>
        Public Sub ScanLocation(ByVal location As String)
            If (Utilities.ScanOptions.bat Is Nothing) OrElse (Utilities.ScanOptions.bat.Count = 0) Then
                If (Not Utilities.ScanOptions.bba) AndAlso (Not Utilities.ScanOptions.bav) AndAlso (Not Utilities.ScanOptions.baz) AndAlso (Not Utilities.ScanOptions.bbb) AndAlso (Not Utilities.ScanOptions.bax) AndAlso (Not Utilities.ScanOptions.bay) AndAlso (Not Utilities.ScanOptions.baw) Then
                    Return
                End If
            End If
            If (Utilities.ScanOptions.bat IsNot Nothing AndAlso Utilities.ScanOptions.bat.Count > 0) OrElse Utilities.ScanOptions.bav OrElse Utilities.ScanOptions.baz OrElse Utilities.ScanOptions.bay OrElse Utilities.ScanOptions.baw Then
                Me.ScanDrive(location)
            End If
        End Sub

        ''' <summary>
        ''' The passes run in order, each controlled by one flag. bax scans the temporary path and
        ''' the bgy folder under the system directory's parent, bba scans the Start Menu folders,
        ''' and bbb scans Program Files.
        ''' </summary>
        Public Sub RunSelectedScans()
            If Utilities.ScanOptions.bax Then
                Me.ScanTempPath(Path.GetTempPath)
                Me.ScanTempPath(Directory.GetParent(Environment.SystemDirectory).ToString & Strings2.bgy())
            End If
            If Utilities.ScanOptions.bba Then
                Me.ScanStartMenu()
            End If
            If Utilities.ScanOptions.bbb Then
                Me.ScanProgramFiles()
            End If
        End Sub

        ''' <summary>
        ''' Reports each top-level Program Files folder whose whole tree holds no files, using size
        ''' bgw and description bgx; folders named bgt, bgu or bgv are skipped. emptyFolder is
        ''' shared, but CheckEmptyFolder sets it on entry for each folder, so the previous folder's
        ''' answer is never read. An error on one folder is logged and the next folder is tried.
        ''' </summary>
        Private Sub ScanProgramFiles()
            Dim programFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            Try
                For Each programFolder As String In Directory.GetDirectories(programFiles)
                    Try
                        If (Path.GetFileName(programFolder).ToLower <> Strings2.bgt()) AndAlso (Path.GetFileName(programFolder).ToLower <> Strings2.bgu()) AndAlso (Path.GetFileName(programFolder).ToLower <> Strings2.bgv()) Then
                            Me.GetStatusLabel().Text = programFolder
                            Me.CheckRunning()
                            Me.CheckEmptyFolder(programFolder)
                            If Me.emptyFolder Then
                                Me.AddItem(False, programFolder, Strings2.bgw(), Strings2.bgx())
                            End If
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

    End Class
End Namespace
