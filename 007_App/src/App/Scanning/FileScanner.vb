Imports Microsoft.Win32
Imports System.IO

Namespace App.Scanning
Partial Public Class FileScanner
    Inherits ScannerBase(Of ScanResult)

#Region "Visual Construction"
    ''' <summary>
    ''' Konstruktor w ktorym przekazywany jest znak ktorego napedu ma byc analizowany
    ''' </summary>
    ''' <param name="letter">Znak dysku</param>
    Public Sub New(ByVal letter As String)
        avu = letter

        ' Four slots, 0 to 3, which AddResult fills with path, size, group and the Oq value.
        avw = New String(3) {}
        awc = New ArrayList()
        avy = True

        ' These two masks are matched against folder names by MatchesExtraMask.
        awc.Add(ResourceText.dqg())
        awc.Add(ResourceText.ehn())

        ' IsSpecialFileCheckEnabled always returns True, so avv is always True and files named
        ' egk() are always reportable.
        avv = IsSpecialFileCheckEnabled()
    End Sub

    Protected Overrides Sub StartScan()
        ' System locations are scanned only when SystemChecks.aqt accepts cok(), and always before
        ' the chosen path.
        If SystemChecks.aqt(ResourceText.cok()) Then
            ScanSystemLocations()
        End If

        If Not ScanContext.ScanOptions.boc Then
            ScanSelectedPath(avu)
        End If
    End Sub
#End Region

#Region "Method of Access File"
    Private Sub ScanSystemLocations()

        Dim uPath As String = Environment.GetEnvironmentVariable(ResourceText.egn()) & ResourceText.egt()
        ScanFolder(uPath, ResourceText.egu())

        Dim UWindir As String = DirectCast(Registry.GetValue(ResourceText.egv(), ResourceText.egw(), ResourceText.cgp()), String)
        ScanFolder(UWindir, ResourceText.egx())

        Dim uFile As String = Environment.GetEnvironmentVariable(ResourceText.egn()) & ResourceText.efx()
        ScanFolder(uFile, ResourceText.egy())

        ' True when the egn() location is on the chosen drive. Otherwise three extra locations on
        ' the chosen drive are scanned under the same group egy().
        Dim bolDisk As Boolean = uFile.Chars(0) = avu.Chars(0)

        If Not bolDisk Then
            ScanFolder(avu.Chars(0) & ResourceText.egz(), ResourceText.egy())
            ScanFolder(avu.Chars(0) & ResourceText.eha(), ResourceText.egy())
            ScanFolder(avu.Chars(0) & ResourceText.ehb(), ResourceText.egy())
        End If

        Dim user_temp As String = DirectCast(Registry.GetValue(ResourceText.ehc(), ResourceText.ehd(), ResourceText.cgp()), String)
        ScanFolder(user_temp, ResourceText.dlb())

        Dim user_Resource As String = avu.Chars(0) & ResourceText.ehe()
        ScanFolder(user_Resource, ResourceText.ehf())

        Dim rPath As String = Environment.GetEnvironmentVariable(ResourceText.ehg())
        ScanFolder(rPath, ResourceText.ehh())

        Dim rtPath As String = DirectCast(Registry.GetValue(ResourceText.egv(), ResourceText.dqi(), ResourceText.cgp()), String)
        ScanFolder(rtPath, ResourceText.ehi())

        Dim nFile As String = DirectCast(Registry.GetValue(ResourceText.egv(), ResourceText.ehj(), ResourceText.cgp()), String)
        ScanFolder(nFile, ResourceText.ehj())

        Dim nFileVersion As String = DirectCast(Registry.GetValue(ResourceText.egv(), ResourceText.ehk(), ResourceText.cgp()), String)
        ' Only values longer than one character get ehl() appended; shorter ones and Nothing are
        ' passed on unchanged.
        bolDisk = nFileVersion Is Nothing OrElse nFileVersion.Length <= 1
        If Not bolDisk Then
            nFileVersion = nFileVersion & ResourceText.ehl()
        End If

        ScanFolder(nFileVersion, ResourceText.ehm())
        ScanRootFiles()
    End Sub

    Private Sub ScanFolder(ByVal Path As String, ByVal groupText As String)
        Try
            ' Only locations on the chosen drive are scanned: the first character of the path is
            ' compared with the drive letter in avu. A Nothing path, as Registry.GetValue returns
            ' for an absent key, throws here inside the Try and is reported.
            If Path.Chars(0) <> avu.Chars(0) Then Return
            Dim d As New DirectoryInfo(Path)
            If Not d.Exists Then Return

            'Parsowanie katalogow i plikow
            Dim fiArr As FileInfo() = d.GetFiles
            Dim fri As FileInfo
            Dim di As DirectoryInfo()
            Dim dix As DirectoryInfo

            'Pliki
            For Each fri In fiArr
                Try
                    GetStatusLabel().Text = fri.FullName
                    ThrowIfStopped()

                    ' Each file is listed on its own with its length in bytes. Subfolders below
                    ' are listed as single entries with their total size.
                    AddResult(True, fri.FullName, fri.Length.ToString(), String.Concat(groupText, ResourceText.egb()))
                Catch abort As AbortSignal
                    Throw
                Catch aT As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(aT)
                End Try
            Next

            ' ComputeFolderSize has no error handling, so one unreadable subfolder ends the
            ' listing of the remaining subfolders here.
            di = d.GetDirectories
            For Each dix In di
                AddResult(False, dix.FullName, ComputeFolderSize(dix).ToString(), String.Concat(groupText, ResourceText.egs()))
            Next
        Catch abort As AbortSignal
            Throw
        Catch pPk As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(pPk)
        End Try
    End Sub

    Private Sub ScanRootFiles()
        Try
            ' Runs only when the chosen drive holds the location in environment variable egn().
            If avu.Chars(0) <> Environment.GetEnvironmentVariable(ResourceText.egn()).Chars(0) Then Return

            Dim dirDocs As String = Environment.GetEnvironmentVariable(ResourceText.egn()) & ResourceText.ego()
            Dim fiDocs As FileInfo = New FileInfo(dirDocs)
            If fiDocs.Exists Then
                AddResult(True, dirDocs, fiDocs.Length.ToString(), ResourceText.egp())
            End If

            Dim dirsettings As String = Environment.GetEnvironmentVariable(ResourceText.egn()) & ResourceText.egq()
            Dim dirSet As New DirectoryInfo(dirsettings)

            Dim bolDisk As Boolean = dirSet.Exists
            If Not bolDisk Then Return
            Dim fisetting As FileInfo() = dirSet.GetFiles
            Dim fi As FileInfo

            For Each fi In fisetting
                GetStatusLabel().Text = fi.FullName
                ThrowIfStopped()
                AddResult(True, fi.FullName, fi.Length.ToString(), ResourceText.egr())
            Next

        Catch abort As AbortSignal
            Throw
        Catch vX3 As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(vX3)
        End Try
    End Sub

    ''' <summary>
    ''' Sums file lengths recursively. For example, files of 100 and 200 bytes plus a subfolder
    ''' holding 50 bytes give 350. Any access error propagates to the caller.
    ''' </summary>
    Public Shared Function ComputeFolderSize(ByVal odirinfo As DirectoryInfo) As Long
        Dim nSize As Long = 0
        Dim fliArr As FileInfo() = odirinfo.GetFiles
        Dim lfi As FileInfo
        Dim dirArr As DirectoryInfo()
        Dim ldi As DirectoryInfo

        For Each lfi In fliArr
            nSize += lfi.Length
        Next

        dirArr = odirinfo.GetDirectories
        For Each ldi In dirArr
            nSize += ComputeFolderSize(ldi)
        Next
        Return nSize
    End Function


#Region "Procedure Addict ListView"
#Region "Volume Text"
    Private Sub AddResult(ByVal option_ As Boolean, ByVal path As String, ByVal size As String, ByVal group As String)
        Dim CoreAdapter As ScanResult
        Try
            avx = True

            avw(0) = path
            avw(1) = size
            avw(2) = group

            avw(3) = ScanContext.PathTools.Oq(path)

            ' Convert.ToInt64 needs every size string to be a plain integer. A size that fails to
            ' parse is passed to ErrorReporter, and no result is raised or counted, although avw
            ' already holds the new values.
            CoreAdapter = New ScanResult(option_, path, size, Convert.ToInt64(size), group, ScanContext.PathTools.Oq(path))
            RaiseFoundOrRemoved(CoreAdapter)
            awa += 1
            ThrowIfStopped()

        Catch abort As AbortSignal
            Throw
        Catch MagicWand As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(MagicWand)
        End Try
        ' An AbortSignal rethrown above skips this reset, so avx stays True when a scan is stopped
        ' mid-add.
        avx = False
    End Sub
#End Region
#End Region

#End Region

#Region "Checks The Paths"

#Region "Method Update Local Paths To Application Data"
    Private Function IsReportableFile(ByVal path As String) As Boolean
        Dim b As Boolean = False
        Try
            Dim s As String = System.IO.Path.GetFileName(path).ToLower
            ' Order matters: an egk() name is accepted before egl() and egm() names are rejected
            ' and before any option is read.
            If s = ResourceText.egk() AndAlso avv Then Return True

            Dim lWindows As Boolean
            Dim BehindOnly As Boolean
            If s = ResourceText.egl() OrElse s = ResourceText.egm() Then
                Return False
            Else
                lWindows = ScanContext.PathTools.px(path)
                BehindOnly = ScanContext.PathTools.OE(path)
            End If

            ' bnv alone drops paths flagged by px, bnw alone drops those flagged by OE, both drop
            ' either, and neither accepts all. These branches cover every case, so the final Else
            ' is never reached.
            If ScanContext.ScanOptions.bnv And Not ScanContext.ScanOptions.bnw Then
                If lWindows = False Then
                    b = True
                End If
                Return b
            ElseIf Not ScanContext.ScanOptions.bnv And ScanContext.ScanOptions.bnw Then
                If BehindOnly = False Then
                    b = True
                End If
                Return b
            ElseIf ScanContext.ScanOptions.bnv And ScanContext.ScanOptions.bnw Then
                If lWindows = False And BehindOnly = False Then
                    b = True
                End If
                Return b
            ElseIf Not ScanContext.ScanOptions.bnv And Not ScanContext.ScanOptions.bnw Then
                Return True
            Else
                b = False
            End If

        Catch abort As AbortSignal
            Throw
        Catch ot As Exception
            ' Any failure leaves b False, so the file is not reported.
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ot)
        End Try
        Return b
    End Function

    Private Shared Function IsOutsideProtectedPaths(ByVal path As String) As Boolean
        Dim b As Boolean = False
        Try
            ' True only when none of OP, Oo or the four lowered substrings matches. An exception
            ' also yields False, which keeps the folder out of the empty-folder check.
            If ScanContext.PathTools.OP(path) OrElse _
            ScanContext.PathTools.Oo(path) OrElse _
            InStr(path.ToLower, ResourceText.egh()) <> 0 OrElse InStr(path.ToLower, ResourceText.egi()) <> 0 OrElse _
            InStr(path.ToLower, ResourceText.eft()) <> 0 OrElse InStr(path.ToLower, ResourceText.egj()) <> 0 Then
            Else
                b = True
            End If
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
        Return b
    End Function

    Private Shared Function IsSpecialFileCheckEnabled() As Boolean
        Return True
    End Function
#End Region

#Region "Method Check Empty Directorys"

#Region "Directory File Empty"
    ''' <summary>
    ''' Walks subfolders depth first. Return ends this call, and then every caller's, at the
    ''' first subfolder with content, with avz set True.
    ''' </summary>
    Private Sub ScanSubfoldersForContent(ByVal ScanIn As String)
        Dim Dira As String
        Try
            For Each Dira In System.IO.Directory.GetDirectories(ScanIn)
                Dim samp As Boolean
                Try
                    samp = ContainsFiles(Dira)
                    If samp Then
                        Return
                    Else
                        ScanSubfoldersForContent(Dira)
                        If avz Then Return
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch deliver As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(deliver)
                End Try
            Next
        Catch abort As AbortSignal
            Throw
        Catch laptop As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(laptop)
        End Try
    End Sub

    ''' <summary>
    ''' Besides the return value, this sets avz: True when content is found, False when not. After
    ''' an exception avz is left unchanged and False is returned.
    ''' </summary>
    Private Function ContainsFiles(ByVal Path As String) As Boolean
        Dim hasContent As Boolean = False
        Try
            ' GetFiles returns full paths, so doc() is compared with the lowered file name taken
            ' from the path. A single file equal to doc() counts as no content; two or more
            ' files always count.
            If System.IO.Directory.GetFiles(Path).Length = 1 AndAlso System.IO.Path.GetFileName(System.IO.Directory.GetFiles(Path)(0)).ToLower <> ResourceText.doc() Then
                avz = True
                Return True
            ElseIf System.IO.Directory.GetFiles(Path).Length > 1 Then
                avz = True
                Return True
            End If
            avz = False
            hasContent = False
        Catch abort As AbortSignal
            Throw
        Catch DSMorph As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(DSMorph)
        End Try
        Return hasContent
    End Function
#End Region

#End Region

    Private Sub ReportEmptyFolders(ByVal iEnumerable As System.Collections.Generic.IEnumerable(Of String))
        Try
            Dim constria As System.Collections.Generic.IEnumerator(Of String) = iEnumerable.GetEnumerator()
            Dim Construct As String
            Try
                Do While constria.MoveNext
                    Construct = constria.Current
                    Try
                        ' avz is reset for each folder because ContainsFiles and the descent below
                        ' report only through it.
                        avz = False
                        Dim iX1 As Boolean = ContainsFiles(Construct)

                        If Not iX1 Then
                            ScanSubfoldersForContent(Construct)
                        End If

                        ' A folder is reported as empty, with size dko(), when no visited level
                        ' set avz.
                        If Not avz Then
                            AddResult(False, Construct, ResourceText.dko(), ResourceText.egg())
                        End If
                    Catch abort As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Loop
            Finally
                ' Disposes the enumerator even when an AbortSignal leaves the loop.
                If constria Is Nothing Then
                Else
                    constria.Dispose()
                End If
            End Try
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub
#End Region

#Region "Verification File"
    Private Function IsBrokenShortcut(ByVal Path As String) As Boolean
        Dim sV_ As Boolean = False
        Try
            If Not System.IO.Path.GetExtension(Path).ToLower = ResourceText.dod() Then
            Else
                awb = New ShortcutReader(Path)
                ' The value from Od() counts as broken only when three things hold: it does not
                ' start with dtc(), it does not exist as given, as a file or a folder, and it
                ' does not exist with its first character replaced by this shortcut's drive
                ' letter. For example, for a shortcut on D: whose Od() is C:\a\b.exe, D:\a\b.exe
                ' is also tried. An empty Od() makes the (0) index throw, which is reported and
                ' yields False.
                If Not (awb.Od()(0) <> ResourceText.dtc() AndAlso Not System.IO.File.Exists(awb.Od()) AndAlso Not System.IO.Directory.Exists(awb.Od())) _
                OrElse System.IO.File.Exists(Path.Chars(0) & awb.Od().Remove(0, 1)) OrElse System.IO.Directory.Exists(Path.Chars(0) & awb.Od().Remove(0, 1)) Then
                Else
                    sV_ = True
                End If
            End If
        Catch abort As AbortSignal
            Throw
        Catch aT As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(aT)
        End Try
        Return sV_
    End Function

    Private Shared Function MatchesFileMask(ByVal Path As String) As Boolean
        Dim bolvalue As Boolean = False
        If ScanContext.ScanOptions.bnm IsNot Nothing AndAlso Not ScanContext.ScanOptions.bnm.Count = 0 Then
            Dim objEnumerator As System.Collections.IEnumerator
            Dim item As String
            Try
                objEnumerator = ScanContext.ScanOptions.bnm.GetEnumerator()
                Do While objEnumerator.MoveNext
                    item = CType(objEnumerator.Current, String)
                    Try
                        ' Both sides are lowered before the Like test, so a mask such as *.tmp
                        ' also matches A.TMP. An empty mask list returns False without looping.
                        If Not System.IO.Path.GetFileName(Path).ToLower Like item.ToLower Then
                        Else
                            Return True
                        End If
                    Catch abort As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Loop
                Return bolvalue
            Catch abort As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                Return bolvalue
            End Try
        Else
        End If
        Return False
    End Function

    Private Shared Function IsExcludedFolder(ByVal Path As String) As Boolean
        Dim bolvalue As Boolean = False
        Dim objEnumerator As System.Collections.IEnumerator
        Dim Item As String
        Try
            objEnumerator = ScanContext.ScanOptions.bnn.GetEnumerator()
            Do While objEnumerator.MoveNext
                Item = CType(objEnumerator.Current, String)
                Try
                    ' Exclusion entries match anywhere in the lowered path, not only as a prefix,
                    ' so an entry "temp" also excludes c:\attempts. The first match returns at
                    ' once, before the temp-folder test below.
                    If Not InStr(Path.ToLower(), Item.ToLower()) <= 0 Then
                        Return True
                    Else
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Loop
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try

        If ScanContext.ScanOptions.bnq = True Then
            Try
                ' These are the same two folders ScanDefaultLocations passes to ScanTempFolder
                ' when bnq is set, so the subfolder walk leaves them out.
                If InStr(Path.ToLower, System.IO.Path.GetTempPath.ToLower) > 0 OrElse InStr(Path.ToLower, String.Concat(System.IO.Directory.GetParent(Environment.SystemDirectory), ResourceText.efx()).ToLower) > 0 Then
                    bolvalue = True
                End If
            Catch abort As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End If
        Return bolvalue
    End Function

    Private Function MatchesExtraMask(ByVal Path As String) As Boolean
        Dim bolvalue As Boolean = False
        Dim objEnumerator As System.Collections.IEnumerator
        Dim Item As String
        Try
            objEnumerator = awc.GetEnumerator()
            Do While objEnumerator.MoveNext
                Item = CType(objEnumerator.Current, String)
                Try
                    If Not System.IO.Path.GetFileName(Path).ToLower Like Item.ToLower Then
                    Else
                        Return True
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Loop
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
        Return bolvalue
    End Function
#End Region

    Private Sub ScanTempSubfolders(ByVal Path As String)
        Dim directoryBuilder As String
        Try
            For Each directoryBuilder In System.IO.Directory.GetDirectories(Path)
                ' Folders whose path contains egf() are skipped together with everything below
                ' them.
                If InStr(directoryBuilder.ToLower, ResourceText.egf()) = 0 Then
                    Try
                        ' A folder's files are listed before descending, and a failure inside one
                        ' folder does not stop its siblings.
                        ScanAllFiles(directoryBuilder)
                        ScanTempSubfolders(directoryBuilder)
                    Catch abort As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If
                ThrowIfStopped()
            Next
        Catch abort As AbortSignal
            Throw
        Catch Axiak As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(Axiak)
        End Try
    End Sub

    Private Sub ScanMatchingFiles(ByVal Path As String)
        Dim uScannerHead As String
        Try
            For Each uScannerHead In System.IO.Directory.GetFiles(Path, ResourceText.dpd())

                Try
                    GetStatusLabel().Text = uScannerHead
                    ThrowIfStopped()
                    If IsReportableFile(uScannerHead) Then
                        If MatchesFileMask(uScannerHead) Then
                            ' Precedence: a mask match wins. Otherwise a broken shortcut is reported
                            ' when bno is set, and any other file can be reported by bnp as
                            ' zero-size. The group is the upper-case extension without its dot, so
                            ' a file with no extension makes Remove throw and is skipped through
                            ' the catch.
                            AddResult(True, uScannerHead, ScanContext.PathTools.[On](uScannerHead), String.Concat(System.IO.Path.GetExtension(uScannerHead).ToUpper.Remove(0, 1), ResourceText.egb()))
                        Else
                            If ScanContext.ScanOptions.bno = True AndAlso IsBrokenShortcut(uScannerHead) Then
                                AddResult(True, uScannerHead, ScanContext.PathTools.[On](uScannerHead), ResourceText.egc())
                            Else
                                ' CDbl needs On() to return a numeric string. Paths containing
                                ' egd() are never listed as zero-size.
                                If ScanContext.ScanOptions.bnp AndAlso CDbl(ScanContext.PathTools.[On](uScannerHead)) = 0 AndAlso InStr(uScannerHead.ToLower(), ResourceText.egd()) = 0 Then
                                    AddResult(True, uScannerHead, ResourceText.dko(), ResourceText.ege())
                                End If
                            End If
                        End If
                        ThrowIfStopped()
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Next
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub

    Private Sub ScanAllFiles(ByVal Path As String)
        Dim deviceName As String
        Try
            For Each deviceName In System.IO.Directory.GetFiles(Path)
                GetStatusLabel().Text = deviceName
                ThrowIfStopped()
                Try
                    If IsReportableFile(deviceName) Then
                        ' A file without an extension gets egb() alone as its group.
                        AddResult(True, deviceName, ScanContext.PathTools.[On](deviceName), String.Concat(System.IO.Path.GetExtension(deviceName).ToUpper.TrimStart("."c), ResourceText.egb()))
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                End Try
                ThrowIfStopped()
            Next
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub

#Region "Checking Empty Directory"
    ''' <summary>
    ''' Leaves avy True only when no file exists anywhere below SectorMemory; subfolders alone do
    ''' not count as content. If GetFiles throws, avy is set False.
    ''' </summary>
    Private Sub CheckFolderEmpty(ByVal SectorMemory As String)
        Dim experienceHead As String
        Dim FAC As Boolean
        Try
            FAC = System.IO.Directory.GetFiles(SectorMemory).Length <= 0
            If Not FAC Then
                avy = False
            Else
                avy = True
            End If
        Catch abort As AbortSignal
            Throw
        Catch vG As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(vG)
            avy = False
        End Try
        Try
            For Each experienceHead In System.IO.Directory.GetDirectories(SectorMemory)
                Try
                    ' avy is checked before each descent. Once any deeper call has found a file,
                    ' every level returns without looking at further subfolders.
                    FAC = avy
                    If Not FAC Then
                        Return

                    Else
                        CheckFolderEmpty(experienceHead)
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch vk As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(vk)
                End Try
            Next
        Catch abort As AbortSignal
            Throw
        Catch CY As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(CY)
        End Try
    End Sub
#End Region

#Region "Method of Search on Paths"
    Private Sub ScanPath(ByVal ScanerLB As String)
        ' Files directly in the path are examined before its subfolders.
        ScanMatchingFiles(ScanerLB)
        ScanSubfolders(ScanerLB)
    End Sub

    Private Sub ScanStartMenuFolders()
        Dim UWindir As String
        Dim MainWindows As String
        Try
            ' The Programs folder's parent, then the Programs folder itself, are checked first.
            ' Any failure here ends the method before the derived folders below.
            Dim FscPath As String = System.IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString()
            Dim rOuti As String() = System.IO.Directory.GetDirectories(FscPath)
            ReportEmptyFolders(rOuti)
            Dim FScannerUitility As String = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
            Dim oUti As String() = System.IO.Directory.GetDirectories(FScannerUitility)
            ReportEmptyFolders(oUti)
            Dim Exist As Boolean
            ' Exist is True when the user name does not appear wrapped in bzn(). Replace swaps
            ' every occurrence of the user name in the path for dnz().
            Exist = InStr(FscPath, ResourceText.bzn() & Environment.UserName & ResourceText.bzn()) <= 0
            If Not Exist Then
                UWindir = FscPath.Replace(Environment.UserName, ResourceText.dnz())
                MainWindows = FScannerUitility.Replace(Environment.UserName, ResourceText.dnz())
            Else
                Dim uPlatform As String = ResourceText.bxu()
                Dim pixelFilter As String = ResourceText.bxu()
                Dim VirtualDirectory As String() = FscPath.Split("\"c)
                Dim Directory As String() = FScannerUitility.Split("\"c)
                ' The path is rebuilt segment by segment: any segment containing the user name
                ' becomes ega(), the others are kept, and each is followed by bzn().
                For eA As Short = 0 To VirtualDirectory.Length - 1
                    Try
                        If InStr(VirtualDirectory(eA), Environment.UserName) > 0 Then
                            uPlatform += ResourceText.ega()
                        Else
                            uPlatform = String.Concat(uPlatform, VirtualDirectory(eA), ResourceText.bzn())
                        End If
                    Catch abort As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
                UWindir = uPlatform

                For sR As Short = 0 To Directory.Length - 1
                    Try
                        If InStr(Directory(sR), Environment.UserName) > 0 Then
                            pixelFilter += ResourceText.ega()
                        Else
                            pixelFilter = String.Concat(pixelFilter, Directory(sR), ResourceText.bzn())
                        End If
                    Catch abort As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
                MainWindows = pixelFilter
            End If
            ' If the first derived folder cannot be read, GetDirectories throws and the second is
            ' not checked.
            Dim uServer As String() = System.IO.Directory.GetDirectories(UWindir)
            ReportEmptyFolders(uServer)
            Dim yServer As String() = System.IO.Directory.GetDirectories(MainWindows)
            ReportEmptyFolders(yServer)
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub

    Private Sub ScanSubfolders(ByVal Path As String)
        Dim ScanerB As String
        Try
            For Each ScanerB In System.IO.Directory.GetDirectories(Path)
                Try
                    If ScanContext.PathTools.OP(ScanerB) OrElse IsExcludedFolder(ScanerB) Then
                    Else
                        Dim reported As Boolean = False
                        Try
                            ' A folder whose name matches one of the masks in awc is reported as a
                            ' whole, sized by OD, and not descended into. Nothing inside it is
                            ' listed a second time.
                            If ScanContext.ScanOptions.bnr AndAlso MatchesExtraMask(ScanerB) Then
                                AddResult(False, ScanerB, ScanContext.PathTools.OD(ScanerB), ResourceText.efy())
                                reported = True
                            End If
                        Catch abort As AbortSignal
                            Throw
                        Catch ex As Exception
                            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                        End Try

                        ' GetFileSystemEntries counts files and subfolders alike, so only a folder
                        ' with no entries at all is reported as empty here.
                        If Not reported AndAlso ScanContext.ScanOptions.bns AndAlso IsOutsideProtectedPaths(ScanerB) Then
                            Try
                                Dim aScanner As String() = System.IO.Directory.GetFileSystemEntries(ScanerB)
                                Dim SystemOnlyPath As Integer = aScanner.Length
                                If SystemOnlyPath = 0 Then
                                    AddResult(False, ScanerB, ResourceText.dko(), ResourceText.efz())
                                    reported = True
                                End If
                            Catch abort As AbortSignal
                                Throw
                            Catch ex As Exception
                                ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                            End Try
                        End If

                        ' Only folders that were neither skipped nor reported are walked further:
                        ' their files first, then their own subfolders.
                        If Not reported Then
                            ThrowIfStopped()
                            ScanMatchingFiles(ScanerB)
                            ScanSubfolders(ScanerB)
                        End If
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch UliX As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(UliX)
                End Try
                ThrowIfStopped()
            Next
        Catch abort As AbortSignal
            Throw
        Catch Ui20 As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(Ui20)
        End Try
    End Sub

    Private Sub ScanTempFolder(ByVal V As String)
        GetStatusLabel().Text = V
        ThrowIfStopped()
        ScanAllFiles(V)
        ScanTempSubfolders(V)
    End Sub


    Public Sub ScanSelectedPath(ByVal Path As String)
        Dim bolDisk As Boolean
        ' First gate: the path is walked only when masks exist or at least one of bnt, bno, bns,
        ' bnu, bnq, bnr or bnp is set. With all of them off, the method returns at once.
        If ScanContext.ScanOptions.bnm Is Nothing OrElse ScanContext.ScanOptions.bnm.Count = 0 Then
            If Not ScanContext.ScanOptions.bnt AndAlso Not ScanContext.ScanOptions.bno AndAlso Not ScanContext.ScanOptions.bns Then
                bolDisk = Not (Not ScanContext.ScanOptions.bnu AndAlso Not ScanContext.ScanOptions.bnq) OrElse (ScanContext.ScanOptions.bnr OrElse ScanContext.ScanOptions.bnp)
            Else
                bolDisk = True
            End If
        Else
            bolDisk = True
        End If

        If Not bolDisk Then Return

        ' Second gate: with no masks (Nothing or empty) and none of bno, bns, bnr or bnp set,
        ' ScanPath could report nothing, so the walk is skipped. For example, bnq alone returns
        ' here, while a mask of *.tmp walks the path.
        bolDisk = (ScanContext.ScanOptions.bnm Is Nothing OrElse ScanContext.ScanOptions.bnm.Count <= 0) AndAlso Not ScanContext.ScanOptions.bno AndAlso Not ScanContext.ScanOptions.bns AndAlso (Not ScanContext.ScanOptions.bnr AndAlso Not ScanContext.ScanOptions.bnp)

        If Not bolDisk Then
            ScanPath(Path)
        End If
    End Sub

    Public Sub ScanDefaultLocations()
        If ScanContext.ScanOptions.bnq Then
            ScanTempFolder(System.IO.Path.GetTempPath)
            ScanTempFolder(String.Concat(System.IO.Directory.GetParent(Environment.SystemDirectory), ResourceText.efx()))
        End If
        If ScanContext.ScanOptions.bnt Then
            ScanStartMenuFolders()
        End If

        If ScanContext.ScanOptions.bnu Then
            ScanProgramFilesFolders()
        End If
    End Sub

    Private Sub ScanProgramFilesFolders()
        Dim letEnvironment As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Dim objItems As String
        Try
            Dim Directory_ As String() = System.IO.Directory.GetDirectories(letEnvironment)
            For Each objItems In Directory_
                Try
                    ' Folders named eft(), efu() or efv() are never checked.
                    If System.IO.Path.GetFileName(objItems).ToLower <> ResourceText.eft() AndAlso System.IO.Path.GetFileName(objItems).ToLower <> ResourceText.efu() AndAlso System.IO.Path.GetFileName(objItems).ToLower <> ResourceText.efv() Then
                        GetStatusLabel().Text = objItems
                        ThrowIfStopped()
                        ' A folder holding only empty subfolders, such as X\sub with no files, is
                        ' reported as empty with size dko().
                        CheckFolderEmpty(objItems)
                        If avy Then
                            AddResult(False, objItems, ResourceText.dko(), ResourceText.efw())
                        End If
                    End If
                Catch abort As AbortSignal
                    Throw
                Catch SNc As Exception
                    ErrorReporter.__n6b86b273ff34fce19d6b804e(SNc)
                End Try
            Next
        Catch abort As AbortSignal
            Throw
        Catch ex As Exception
            ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub
#End Region

End Class
End Namespace
