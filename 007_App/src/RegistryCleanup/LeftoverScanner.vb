' Finds leftover files and folders on one drive and reports each one as a ScanEntry through
' AddResult. StartScan may first list the direct contents of several common folders. Then, unless
' bfh.bgd is set, RunScan walks the drive: ScanMatchingFiles tests files, and ScanSubfolders
' recurses, reporting matching or empty folders instead of entering them. ScanSystemLocations
' separately sweeps the temp folders, the start menu folders and Program Files. Options come from
' ScanContext.bfh. Each catch block rethrows ScanCancelException so a cancel ends the walk, while
' other exceptions are logged and the item is skipped. folderHasContent and folderEmpty carry
' results out of recursive checks to their callers.
Namespace RegistryCleanup
Public Class LeftoverScanner : Inherits ScannerBase(Of ScanEntry) 'delete unnecessary files

    'Class fields
    Private rootPath As String              'Scanned drive
    ''' <summary>
    ''' Filled from GetNameRuleSetting, which returns True, so IsCleanable accepts a file named bsf
    ''' whenever it reaches that test.
    ''' </summary>
    Private useNameRule As Boolean
    ''' <summary>
    ''' Slots 0 to 3 hold the path, size text, type and AUF.Kn value of the most recent result, and
    ''' each AddResult call overwrites them.
    ''' </summary>
    Private resultFields(3) As String
    ''' <summary>
    ''' Holds the Like patterns bsw and bsx, which MatchesFolderPattern matches against a folder's
    ''' own name, not its full path.
    ''' </summary>
    Private ignorePatterns As New System.Collections.ArrayList()
    ''' <summary>
    ''' Result of CheckFolderEmpty: True only when no file was found anywhere in the last folder
    ''' tree checked. ScanProgramFiles reads it right after the call.
    ''' </summary>
    Private folderEmpty As Boolean = True
    ''' <summary>
    ''' True while AddResult is building and raising a result, and set back to False when it
    ''' finishes.
    ''' </summary>
    Private addingResult As Boolean
    ''' <summary>
    ''' HasContent sets it. FindContentInSubfolders reads it to stop its search, and
    ''' ScanEmptyFolders reads it to decide whether to report. ScanEmptyFolders clears it before
    ''' each folder, because it would otherwise carry over from the previous one.
    ''' </summary>
    Private folderHasContent As Boolean
    ''' <summary>
    ''' Counts the results raised; it grows only after RaiseResultFound returns without an
    ''' exception.
    ''' </summary>
    Private resultCount As Integer
    ''' <summary>
    ''' The shortcut last read by IsBrokenShortcut; each file with extension bry replaces it.
    ''' </summary>
    Private currentShortcut As ShortcutReader

    ''' <summary>
    ''' Scanner constructor
    ''' </summary>
    ''' <param name="inScannedDrive">Drive to scan</param>
    Sub New(ByVal inScannedDrive As String)
        rootPath = inScannedDrive
        ' The two folder-name patterns are fixed here; MatchesFolderPattern uses only these, never
        ' the bfn file patterns.
        ignorePatterns.Add(ResourceStrings.bsw())
        ignorePatterns.Add(ResourceStrings.bsx())
        useNameRule = GetNameRuleSetting()
    End Sub

    '*****************************************************************************
    '*****************************************************************************
    '*****************************************************************************

    Protected Overrides Sub StartScan()
        ' The common folder listing runs first, and only when the setting bsv is on; it does not
        ' depend on the drive walk below.
        If SettingOption.amf(ResourceStrings.bsv()) Then ScanCommonFolders()
        ' The drive walk is skipped when bfh.bgd is True. StartScan never calls
        ' ScanSystemLocations.
        If ScanContext.bfh.bgd = False Then RunScan(rootPath)
    End Sub

    ''' <summary>
    ''' Scans the common system folders
    ''' </summary>
    Private Sub ScanCommonFolders()
        ' Registry.GetValue returns bsm when the value is missing and Nothing when the key is
        ' missing. A Nothing path makes ScanFolderContents fail on Chars(0); that failure is
        ' logged, so the folder is skipped.
        Dim folderFromRegistry As String = DirectCast(Microsoft.Win32.Registry.GetValue(ResourceStrings.bsk(), ResourceStrings.bsl(), ResourceStrings.bsm()), String)
        ScanFolderContents(folderFromRegistry)
        Dim folderFromEnvironment As String = String.Concat(System.Environment.GetEnvironmentVariable(ResourceStrings.bsn()), ResourceStrings.brn())
        ScanFolderContents(folderFromEnvironment)
        ' ScanFolderContents only accepts folders on rootPath's drive. So when the environment
        ' folder lies on another drive, three folders under rootPath's own drive letter are listed
        ' instead. For example, with the environment folder on C: and rootPath "D:\", the first
        ' one is "D" followed by bso.
        If folderFromEnvironment.Chars(0) <> rootPath.Chars(0) Then
            ScanFolderContents(rootPath.Chars(0) & ResourceStrings.bso())
            ScanFolderContents(rootPath.Chars(0) & ResourceStrings.bsp())
            ScanFolderContents(rootPath.Chars(0) & ResourceStrings.bsq())
        End If
        ' The same default rule applies as above: bsm if the value is missing, Nothing if the key
        ' is missing.
        Dim secondFolderFromRegistry As String = DirectCast(Microsoft.Win32.Registry.GetValue(ResourceStrings.bsr(), ResourceStrings.bss(), ResourceStrings.bsm()), String)
        ScanFolderContents(secondFolderFromRegistry)
        ' Built from rootPath's first character, so it always passes the drive test in
        ' ScanFolderContents.
        Dim driveFolder As String = rootPath.Chars(0) & ResourceStrings.bst()
        ScanFolderContents(driveFolder)
        ' An unset variable gives Nothing, which ScanFolderContents logs and skips, as in the
        ' registry case.
        Dim secondFolderFromEnvironment As String = System.Environment.GetEnvironmentVariable(ResourceStrings.bsu())
        ScanFolderContents(secondFolderFromEnvironment)
    End Sub

    ''' <summary>
    ''' Reports all files and folders directly inside the given folder
    ''' </summary>
    ''' <param name="inDir">Directory to perfrom scan on</param>
    Private Sub ScanFolderContents(ByVal inDir As String)
        Try
            ' The drive test compares the first characters as Chars, which is case-sensitive:
            ' "c:\x" is rejected when rootPath is "C:\". A Nothing or empty inDir throws here, and
            ' the outer handler logs it.
            If Not rootPath.Chars(0) = inDir.Chars(0) Then Exit Sub
            Dim folder As New System.IO.DirectoryInfo(inDir)
            If folder.Exists = False Then Exit Sub
            ' Only the folder's direct files are reported, each with its byte length as size and
            ' bsi as type. Nothing here is filtered by IsCleanable or by patterns.
            Dim files() As System.IO.FileInfo = folder.GetFiles()
            For Each fileItem As System.IO.FileInfo In files
                ' The inner Try lets one failing file be logged while the loop goes on to the next
                ' one.
                Try
                    GetTipLabel().Text = fileItem.FullName
                    ThrowIfCancelled()
                    AddResult(True, fileItem.FullName, fileItem.Length.ToString, ResourceStrings.bsi())
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
            ' Subfolders are reported whole, not entered: each gets its recursive GetFolderSize
            ' total and type bsj. This loop has no inner Try, so an exception from GetFolderSize
            ' reaches the outer handler, and the remaining subfolders are not reported.
            Dim subFolders As System.IO.DirectoryInfo() = folder.GetDirectories()
            For Each subFolder As System.IO.DirectoryInfo In subFolders
                AddResult(False, subFolder.FullName, GetFolderSize(subFolder).ToString, ResourceStrings.bsj())
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the lengths of all files in the tree, depth-first. For example, files of 100 and 50
    ''' bytes plus a subfolder holding one 30-byte file give 180. It has no handler, so any IO
    ''' exception, such as a denied folder, goes to the caller.
    ''' </summary>
    Public Shared Function GetFolderSize(ByVal inDir As System.IO.DirectoryInfo) As Long
        Dim totalSize As Long = 0
        Dim files() As System.IO.FileInfo = inDir.GetFiles()
        For Each fileItem As System.IO.FileInfo In files
            totalSize = totalSize + fileItem.Length
        Next
        Dim subFolders As System.IO.DirectoryInfo() = inDir.GetDirectories()
        For Each subFolder As System.IO.DirectoryInfo In subFolders
            totalSize += GetFolderSize(subFolder)
        Next
        Return totalSize
    End Function

    ''' <summary>
    ''' Reports a scan result
    ''' </summary>
    Private Sub AddResult(ByVal isFile As Boolean, ByVal inPath As String, ByVal inFileSize As String, ByVal inType As String)
        Try
            addingResult = True
            resultFields(0) = inPath
            resultFields(1) = inFileSize
            resultFields(2) = inType
            ' The size text is parsed with Convert.ToInt64, so callers must pass a whole number as
            ' text. "1024" gives 1024, while a non-numeric size throws, is logged, and no result
            ' is raised or counted.
            resultFields(3) = ScanContext.AUF.Kn(inPath)
            Dim result As New ScanEntry(isFile, inPath, inFileSize, Convert.ToInt64(inFileSize), inType, ScanContext.AUF.Kn(inPath))
            RaiseResultFound(result)
            resultCount += 1
            ' Cancellation is checked after every report, so a cancel takes effect right after the
            ' current result.
            ThrowIfCancelled()
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        ' This reset sits outside the Try, so it also runs after a logged exception. When
        ' ScanCancelException is rethrown, it is skipped and addingResult stays True.
        addingResult = False
    End Sub

    ''' <summary>
    ''' Checks if given args qualify for cleaning
    ''' </summary>
    ''' <param name="inFileName">Path to file</param>
    Private Function IsCleanable(ByVal inFileName As String) As Boolean
        ' Name rules come first and use the lower-cased file name: bsf is accepted while
        ' useNameRule is set, and bsg or bsh are always rejected. After that, bfw and bfx pick
        ' which AUF checks must be False. bfw alone needs Kj False, bfx alone needs Kx False, both
        ' flags need both checks False, and neither flag accepts the file. For example, with bfw
        ' set, bfx clear and Kj True, the result is False. An exception is logged and gives False.
        Dim result As Boolean = False
        Try
            Dim fileName As String = System.IO.Path.GetFileName(inFileName).ToLower
            If fileName = ResourceStrings.bsf() AndAlso useNameRule Then
                Return True
            ElseIf fileName = ResourceStrings.bsg() OrElse fileName = ResourceStrings.bsh() Then
                Return False
            End If
            ' Both checks run before the flags are read, so Kj and Kx are each called for every
            ' file, even when only one of them decides.
            Dim firstCheck As Boolean = ScanContext.AUF.Kj(inFileName)
            Dim secondCheck As Boolean = ScanContext.AUF.Kx(inFileName)
            If ScanContext.bfh.bfw And Not ScanContext.bfh.bfx Then
                If firstCheck = False Then result = True
                Return result
            ElseIf ScanContext.bfh.bfw = False And ScanContext.bfh.bfx Then
                If secondCheck = False Then result = True
                Return result
            ElseIf ScanContext.bfh.bfw = True And ScanContext.bfh.bfx = True Then
                If firstCheck = False And secondCheck = False Then result = True
                Return result
            ElseIf ScanContext.bfh.bfw = False And ScanContext.bfh.bfx = False Then
                Return True
            End If
            result = False
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks if given src. qualifies for scanning
    ''' </summary>
    Private Function IsScannableFolder(ByVal inFilePath As String) As Boolean
        ' A folder is rejected when AUF.K0 or AUF.bfl returns True for it. It is also rejected
        ' when its lower-cased path contains bsc, bsd, bri or bse anywhere, since InStr returns 0
        ' only when the text is absent. Only a folder that passes every test gives True; an
        ' exception is logged and gives False.
        Dim result As Boolean = False
        Try
            If ScanContext.AUF.K0(inFilePath) OrElse ScanContext.AUF.bfl(inFilePath) = True Then Return result
            If InStr(inFilePath.ToLower, ResourceStrings.bsc()) > 0 Then Return result
            If InStr(inFilePath.ToLower, ResourceStrings.bsd()) > 0 Then Return result
            If InStr(inFilePath.ToLower, ResourceStrings.bri()) > 0 Then Return result
            If InStr(inFilePath.ToLower, ResourceStrings.bse()) > 0 Then Return result
            result = True
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Always returns True, so useNameRule is always True.
    ''' </summary>
    Private Function GetNameRuleSetting() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Depth-first search below inFolderPath for a folder that HasContent accepts. Exit Sub leaves
    ''' only this level; the caller's loop then stops too once folderHasContent is True.
    ''' </summary>
    Private Sub FindContentInSubfolders(ByVal inFolderPath As String)
        Try
            For Each subFolder As String In System.IO.Directory.GetDirectories(inFolderPath)
                Try
                    ' HasContent sets folderHasContent to True before it returns True, so
                    ' returning here still leaves the flag set for the callers above.
                    If HasContent(subFolder) Then Exit Sub
                    FindContentInSubfolders(subFolder)
                    ' The flag is checked after the recursive call, so a find several levels down
                    ' unwinds every level. A denied subfolder is logged, and its siblings are
                    ' still searched.
                    If folderHasContent Then Exit Sub
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Subfolders are not counted. Content means more than one file, or exactly one file whose
    ''' lower-cased name differs from bsb. GetFiles returns full paths, so the name is taken from
    ''' the path. No files gives False. On an exception, False is returned and folderHasContent
    ''' keeps its previous value.
    ''' </summary>
    Private Function HasContent(ByVal inFolderPath As String) As Boolean
        Dim result As Boolean = False
        Try
            ' GetFiles is called up to three times and reads the folder afresh each time. For
            ' example, a single file a.txt gives True, two files with any names give True, and a
            ' single file named bsb gives False.
            If System.IO.Directory.GetFiles(inFolderPath).Length = 1 AndAlso System.IO.Path.GetFileName(System.IO.Directory.GetFiles(inFolderPath)(0)).ToLower <> ResourceStrings.bsb() Then
                folderHasContent = True
                Return True
            End If
            If System.IO.Directory.GetFiles(inFolderPath).Length > 1 Then
                folderHasContent = True
                Return True
            End If
            folderHasContent = False
            result = False
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reports each given folder, with size brl and type bsa, only when neither it nor any folder
    ''' below it has content as HasContent defines it. For example, a folder holding only a bsb file
    ''' and an empty subfolder is reported, while one whose subfolder holds two files is not.
    ''' </summary>
    Private Sub ScanEmptyFolders(ByVal inFolders() As String)
        Try
            For Each folder As String In inFolders
                Try
                    ' The flag is reset for each folder; without this, a True from the previous
                    ' folder would hide this one.
                    folderHasContent = False
                    ' The subtree is searched only when the folder itself has no content, because
                    ' a folder with content is already settled.
                    If Not HasContent(folder) Then FindContentInSubfolders(folder)
                    If Not folderHasContent Then AddResult(False, folder, ResourceStrings.brl(), ResourceStrings.bsa())
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only files with extension bry, compared in lower case, are read. A shortcut counts as broken
    ''' when three things hold: its target does not start with brz, the target does not exist as a
    ''' file or a folder, and it still does not exist with its first character replaced by the
    ''' shortcut's own drive letter. For example, a shortcut on D: pointing to C:\x\a.exe is also
    ''' checked as D:\x\a.exe. An empty target throws on Chars(0), which is logged and gives False.
    ''' </summary>
    Private Function IsBrokenShortcut(ByVal inFilePath As String) As Boolean
        Dim result As Boolean = False
        Try
            If System.IO.Path.GetExtension(inFilePath).ToLower = ResourceStrings.bry() Then
                currentShortcut = New ShortcutReader(inFilePath)
                If CStr(currentShortcut.bdx().Chars(0)) <> ResourceStrings.brz() AndAlso Not System.IO.File.Exists(currentShortcut.bdx()) AndAlso Not System.IO.Directory.Exists(currentShortcut.bdx()) AndAlso Not System.IO.File.Exists(CStr(inFilePath.Chars(0)) & currentShortcut.bdx().Remove(0, 1)) AndAlso Not System.IO.Directory.Exists(CStr(inFilePath.Chars(0)) & currentShortcut.bdx().Remove(0, 1)) Then
                    result = True
                End If
            End If
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks if given file name matches a pattern of the file list
    ''' </summary>
    Private Function MatchesFilePattern(ByVal inFileName As String) As Boolean
        ' Tests the lower-cased file name with Like against each lower-cased bfn pattern; the
        ' first match wins. A bfn that is Nothing or empty gives False.
        Dim result As Boolean = False
        If ScanContext.bfh.bfn Is Nothing OrElse ScanContext.bfh.bfn.Count = 0 Then Return False
        Try
            For Each pattern As String In ScanContext.bfh.bfn
                Try
                    ' Lower-casing both sides makes the Like match ignore case under any Option
                    ' Compare setting. Patterns use Like syntax, such as * and ?.
                    If System.IO.Path.GetFileName(inFileName).ToLower Like pattern.ToLower Then Return True
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
            Return result
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks if given src is in Exception dir
    ''' </summary>
    Private Function IsExcludedFolder(ByVal inFilePath As String) As Boolean
        ' The lower-cased path is tested for each bfo entry as a substring, so a match is not
        ' limited to whole folder names: an entry "c:\data" also matches "C:\Database\x". A
        ' failing entry is logged, and the next one is tried.
        Dim result As Boolean = False
        Try
            For Each excludedPath As String In ScanContext.bfh.bfo
                Try
                    If InStr(inFilePath.ToLower, excludedPath.ToLower, CompareMethod.Binary) > 0 Then Return True
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        ' With bfr set, the temp path and the parent of the system directory followed by brn are
        ' excluded too, as substrings. These are the locations ScanSystemLocations sweeps fully,
        ' so the drive walk skips them.
        If ScanContext.bfh.bfr = True Then
            Try
                ' When neither path is found, the Else returns False; when either is found, the
                ' empty Then falls through to result = True. For example, with the system
                ' directory C:\Windows\System32, the second path is C:\Windows followed by brn.
                If InStr(inFilePath.ToLower, System.IO.Path.GetTempPath.ToLower, CompareMethod.Binary) > 0 OrElse InStr(inFilePath.ToLower, String.Concat(System.IO.Directory.GetParent(System.Environment.SystemDirectory), ResourceStrings.brn()).ToLower, CompareMethod.Binary) > 0 Then
                Else
                    Return result
                End If
                result = True
            Catch Ex As ScanCancelException
                Throw
            Catch Ex As Exception
                NorlaRia.Base.MessageForm.LogException(Ex)
            End Try
        End If
        Return result
    End Function

    ''' <summary>
    ''' Determines if folder name matches one of the folder patterns
    ''' </summary>
    Private Function MatchesFolderPattern(ByVal inFolderPath As String) As Boolean
        Dim result As Boolean = False
        Try
            ' Works like MatchesFilePattern but over ignorePatterns. GetFileName yields the last
            ' segment of the folder path, so "C:\a\Cache" is tested as "cache".
            For Each pattern As String In ignorePatterns
                Try
                    If System.IO.Path.GetFileName(inFolderPath).ToLower Like pattern.ToLower Then Return True
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
            Return result
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Enters every subfolder recursively and runs ScanAllFiles on each one before going deeper.
    ''' Only a folder whose lower-cased full path contains brx is skipped, together with its whole
    ''' subtree. Unlike ScanSubfolders, no exclusion, pattern or empty-folder test is applied.
    ''' </summary>
    Private Sub ScanAllSubfolders(ByVal inFolderPath As String)
        Try
            For Each subFolder As String In System.IO.Directory.GetDirectories(inFolderPath)
                If InStr(subFolder.ToLower, ResourceStrings.brx()) = 0 Then
                    Try
                        ScanAllFiles(subFolder)
                        ScanAllSubfolders(subFolder)
                    Catch Ex As ScanCancelException
                        Throw
                    Catch Ex As Exception
                        NorlaRia.Base.MessageForm.LogException(Ex)
                    End Try
                End If
                ' Cancellation is checked after each subfolder, skipped ones included.
                ThrowIfCancelled()
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only files matching the search pattern brt are checked. The branches are exclusive: a bfn
    ''' pattern match wins, the shortcut test runs only when bfp is set, and the zero-byte test runs
    ''' when bfq is set and no broken shortcut was reported.
    ''' </summary>
    Private Sub ScanMatchingFiles(ByVal inFolderPath As String)
        Try
            For Each filePath As String In System.IO.Directory.GetFiles(inFolderPath, ResourceStrings.brt())
                Try
                    GetTipLabel().Text = filePath
                    ThrowIfCancelled()
                    If IsCleanable(filePath) Then
                        If MatchesFilePattern(filePath) Then
                            ' The type is the upper-cased extension without its dot, followed by
                            ' brs, so "a.tmp" gives "TMP" then brs. A name without an extension
                            ' makes Remove(0, 1) throw on the empty string; this is logged, and
                            ' the file is not reported.
                            AddResult(True, filePath, ScanContext.AUF.Kc(filePath), String.Concat(System.IO.Path.GetExtension(filePath).ToUpper.Remove(0, 1), ResourceStrings.brs()))
                        ElseIf ScanContext.bfh.bfp AndAlso IsBrokenShortcut(filePath) Then
                            AddResult(True, filePath, ScanContext.AUF.Kc(filePath), ResourceStrings.bru())
                        ElseIf ScanContext.bfh.bfq Then
                            ' A zero-size file is reported with size brl and type brw, unless its
                            ' lower-cased path contains brv.
                            If ScanContext.AUF.Kc(filePath) = 0 AndAlso InStr(filePath.ToLower, ResourceStrings.brv()) = 0 Then AddResult(True, filePath, ResourceStrings.brl(), ResourceStrings.brw())
                        End If
                        ThrowIfCancelled()
                    End If
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes every file in the folder, filtered only by IsCleanable, and checks cancellation before
    ''' and after each one. Unlike ScanMatchingFiles, a file without an extension is reported with
    ''' brs alone as its type.
    ''' </summary>
    Private Sub ScanAllFiles(ByVal inFolderPath As String)
        Try
            For Each filePath As String In System.IO.Directory.GetFiles(inFolderPath)
                GetTipLabel().Text = filePath
                ThrowIfCancelled()
                Try
                    ' TrimStart drops the leading dot, so a.log gives "LOG" followed by brs.
                    If IsCleanable(filePath) Then AddResult(True, filePath, ScanContext.AUF.Kc(filePath), String.Concat(System.IO.Path.GetExtension(filePath).ToUpper.TrimStart("."c), ResourceStrings.brs()))
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
                ThrowIfCancelled()
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets folderEmpty to True only when no file exists anywhere in the tree, and stops at the
    ''' first file found. A sub-call is made only while folderEmpty is still True, so once it turns
    ''' False no deeper call can set it back. A folder that cannot be read counts as not empty. For
    ''' example, a folder holding only empty subfolders ends True.
    ''' </summary>
    Private Sub CheckFolderEmpty(ByVal inFolderPath As String)
        Try
            If System.IO.Directory.GetFiles(inFolderPath).Length > 0 Then
                folderEmpty = False
            Else
                folderEmpty = True
            End If
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            folderEmpty = False
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
        Try
            For Each subFolder As String In System.IO.Directory.GetDirectories(inFolderPath)
                Try
                    ' The flag checked here was set by the previous sibling's recursion; that is
                    ' what ends the loop once a file turns up.
                    If Not folderEmpty Then Exit Sub
                    CheckFolderEmpty(subFolder)
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the folder's own files first, then walks its subfolders with the same rules.
    ''' </summary>
    Private Sub ScanFolder(ByVal inFolderPath As String)
        ScanMatchingFiles(inFolderPath)
        ScanSubfolders(inFolderPath)
    End Sub

    Private Sub ScanStartMenuFolders()
        Try
            ' The Start Menu folder is taken as the parent of the Programs folder. So Programs is
            ' itself one of its subfolders: it is checked here as a whole, and its children are
            ' checked below.
            Dim startMenuPath As String = System.IO.Directory.GetParent(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs)).ToString
            Dim startMenuFolders() As String = System.IO.Directory.GetDirectories(startMenuPath)
            ScanEmptyFolders(startMenuFolders)
            Dim programsPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs)
            Dim programsFolders() As String = System.IO.Directory.GetDirectories(programsPath)
            ScanEmptyFolders(programsFolders)

            Dim commonStartMenuPath, commonProgramsPath As String
            ' When the user name appears as a whole segment, framed by bkk on both sides, the
            ' all-users paths come from replacing it with brq. Replace changes every occurrence of
            ' the name in the path.
            If InStr(startMenuPath, String.Concat(ResourceStrings.bkk(), System.Environment.UserName, ResourceStrings.bkk())) > 0 Then
                commonStartMenuPath = startMenuPath.Replace(System.Environment.UserName, ResourceStrings.brq())
                commonProgramsPath = programsPath.Replace(System.Environment.UserName, ResourceStrings.brq())
            Else
                ' Otherwise each path is rebuilt from bkp, segment by segment. A segment
                ' containing the user name becomes brr, and any other segment is added followed by
                ' bkk. For example, segments A, X (holding the name) and C give bkp, A, bkk, brr,
                ' C, bkk, joined in that order.
                Dim startMenuBuilder, programsBuilder As String
                startMenuBuilder = ResourceStrings.bkp() : programsBuilder = ResourceStrings.bkp()
                Dim startMenuParts() As String = startMenuPath.Split("\"c)
                Dim programsParts() As String = programsPath.Split("\"c)
                For partIndex As Short = 0 To startMenuParts.Length - 1
                    Try
                        If InStr(startMenuParts(partIndex), System.Environment.UserName) > 0 Then
                            startMenuBuilder += ResourceStrings.brr()
                        Else
                            startMenuBuilder = String.Concat(startMenuBuilder, startMenuParts(partIndex), ResourceStrings.bkk())
                        End If
                    Catch Ex As ScanCancelException
                        Throw
                    Catch Ex As Exception
                        NorlaRia.Base.MessageForm.LogException(Ex)
                    End Try
                Next
                commonStartMenuPath = startMenuBuilder
                For partIndex As Short = 0 To programsParts.Length - 1
                    Try
                        If InStr(programsParts(partIndex), System.Environment.UserName) > 0 Then
                            programsBuilder += ResourceStrings.brr()
                        Else
                            programsBuilder = String.Concat(programsBuilder, programsParts(partIndex), ResourceStrings.bkk())
                        End If
                    Catch Ex As ScanCancelException
                        Throw
                    Catch Ex As Exception
                        NorlaRia.Base.MessageForm.LogException(Ex)
                    End Try
                Next
                commonProgramsPath = programsBuilder
            End If
            ' An exception at any step, such as a missing derived folder, ends the method and
            ' skips the steps after it.
            Dim commonStartMenuFolders() As String = System.IO.Directory.GetDirectories(commonStartMenuPath)
            ScanEmptyFolders(commonStartMenuFolders)
            Dim commonProgramsFolders() As String = System.IO.Directory.GetDirectories(commonProgramsPath)
            ScanEmptyFolders(commonProgramsFolders)
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    Private Sub ScanSubfolders(ByVal inFolderPath As String)
        Try
            For Each subFolder As String In System.IO.Directory.GetDirectories(inFolderPath)
                Try
                    ' Folders that AUF.K0 accepts or that IsExcludedFolder matches are skipped,
                    ' along with their whole subtree.
                    If Not ScanContext.AUF.K0(subFolder) AndAlso Not IsExcludedFolder(subFolder) Then
                        Dim isReported As Boolean = False
                        Try
                            ' With bfs set, a folder whose name matches ignorePatterns is reported
                            ' with the AUF.KS size and type bro, and it is not entered.
                            If ScanContext.bfh.bfs AndAlso MatchesFolderPattern(subFolder) Then
                                AddResult(False, subFolder, ScanContext.AUF.KS(subFolder), ResourceStrings.bro())
                                isReported = True
                            End If
                        Catch Ex As ScanCancelException
                            Throw
                        Catch Ex As Exception
                            NorlaRia.Base.MessageForm.LogException(Ex)
                        End Try
                        ' With bft set, a folder that passes IsScannableFolder is reported with
                        ' size brl and type brp, but only when it has no entries at all.
                        If Not isReported AndAlso ScanContext.bfh.bft AndAlso IsScannableFolder(subFolder) Then
                            Try
                                ' GetFileSystemEntries counts both files and folders, so a folder
                                ' holding only an empty subfolder is not reported itself. The walk
                                ' enters it and reports that subfolder instead.
                                If System.IO.Directory.GetFileSystemEntries(subFolder).Length = 0 Then
                                    AddResult(False, subFolder, ResourceStrings.brl(), ResourceStrings.brp())
                                    isReported = True
                                End If
                            Catch Ex As ScanCancelException
                                Throw
                            Catch Ex As Exception
                                NorlaRia.Base.MessageForm.LogException(Ex)
                            End Try
                        End If
                        ' Only folders that were not reported are searched for files and walked
                        ' deeper.
                        If Not isReported Then
                            ThrowIfCancelled()
                            ScanMatchingFiles(subFolder)
                            ScanSubfolders(subFolder)
                        End If
                    End If
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
                ThrowIfCancelled()
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every cleanable file in the folder and its whole tree, skipping only subtrees whose
    ''' path contains brx.
    ''' </summary>
    Private Sub ScanFolderFully(ByVal inFolder As String)
        GetTipLabel().Text = inFolder
        ThrowIfCancelled()
        ScanAllFiles(inFolder) : ScanAllSubfolders(inFolder)
    End Sub

    '*****************************************************************************
    '*****************************************************************************
    '*****************************************************************************

#Region "           Public - External"

    Public Sub RunScan(ByVal inDir As String)
        ' Exits when there are no bfn patterns and none of bfu, bfp, bft, bfv, bfr, bfs and bfq is
        ' set.
        If ScanContext.bfh.bfn Is Nothing OrElse ScanContext.bfh.bfn.Count = 0 Then If Not ScanContext.bfh.bfu AndAlso Not ScanContext.bfh.bfp AndAlso Not ScanContext.bfh.bft AndAlso Not ScanContext.bfh.bfv AndAlso Not ScanContext.bfh.bfr AndAlso Not ScanContext.bfh.bfs AndAlso Not ScanContext.bfh.bfq Then Exit Sub
        ' Only bfn patterns or one of bfp, bft, bfs and bfq starts the walk. bfu, bfv and bfr
        ' belong to ScanSystemLocations, so with only bfr set the line above passes and nothing is
        ' walked here.
        If (ScanContext.bfh.bfn IsNot Nothing AndAlso ScanContext.bfh.bfn.Count > 0) OrElse (ScanContext.bfh.bfp = True) OrElse (ScanContext.bfh.bft = True) OrElse (ScanContext.bfh.bfs = True) OrElse (ScanContext.bfh.bfq = True) Then ScanFolder(inDir)
    End Sub

    Public Sub ScanSystemLocations()
        ' In a single-line If, every statement after Then is conditional, so both scans depend on
        ' bfr. The second path is the parent of the system directory followed by brn, the same one
        ' IsExcludedFolder skips in the drive walk when bfr is set.
        If ScanContext.bfh.bfr Then ScanFolderFully(System.IO.Path.GetTempPath) : ScanFolderFully(String.Concat(System.IO.Directory.GetParent(System.Environment.SystemDirectory), ResourceStrings.brn()))
        If ScanContext.bfh.bfu Then ScanStartMenuFolders()
        If ScanContext.bfh.bfv Then ScanProgramFiles()
    End Sub

    ''' <summary>
    ''' Checks each top-level folder of Program Files except those named bri, brj and brk, and
    ''' reports the ones whose tree holds no file, with size brl and type brm. GetFolderPath sits
    ''' outside the Try, so its exception goes to the caller.
    ''' </summary>
    Private Sub ScanProgramFiles()
        Dim programFilesPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)
        Try
            For Each programFolder As String In System.IO.Directory.GetDirectories(programFilesPath)
                Try
                    If Not System.IO.Path.GetFileName(programFolder).ToLower = ResourceStrings.bri() AndAlso Not System.IO.Path.GetFileName(programFolder).ToLower = ResourceStrings.brj() AndAlso Not System.IO.Path.GetFileName(programFolder).ToLower = ResourceStrings.brk() Then
                        GetTipLabel().Text = programFolder : ThrowIfCancelled()
                        ' CheckFolderEmpty writes folderEmpty in its first step, even when that
                        ' step fails, so no reset is needed between folders.
                        CheckFolderEmpty(programFolder)
                        If folderEmpty Then AddResult(False, programFolder, ResourceStrings.brl(), ResourceStrings.brm())
                    End If
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
