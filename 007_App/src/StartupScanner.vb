' Builds a list of startup entries from startup folders and registry keys, each as a seven-column
' ListViewItem, with a matching Icons list, and moves or removes entries between enabled and
' disabled locations. Reload clears both lists and snapshots the running process names first, so
' IsRunning can consult them, then scans every folder and registry source. Each entry found goes
' through AddRegistryEntry or AddFileEntries, which fill the shared columns buffer, build the
' item, add an icon and, for enabled entries, let MarkItem compare the target with the list read
' from a file under the application folder. GetStartupLocation maps a location name and enabled
' flag to either a RegistryKey or a folder path string, and SaveEntry, DeleteItemFile and
' RenameItemFile act on whichever it returns. Exceptions are caught step by step and handed to
' ErrorLogger.a, so one failing source does not stop the others.
Imports Microsoft.Win32
Imports System.IO

Public Class StartupScanner
    ''' <summary>
    ''' Read once in the constructor from SavedEntryList; Nothing when that file is absent or empty,
    ''' and MarkItem then marks nothing.
    ''' </summary>
    Private knownEntries() As String
    ''' <summary>
    ''' One seven-slot buffer reused for every item: 0 name, 1 target, 2 and 4 status texts, 3
    ''' location label, 5 resolved path, 6 kind, which is an extension for files. It is overwritten
    ''' by each new entry, so anything reading it must run before the next entry is built.
    ''' </summary>
    Private columns() As String
    ''' <summary>
    ''' Filled by CollectRunningProcesses with one slot per process handled; Nothing until that has
    ''' run, in which case IsRunning's loop throws and is caught, so every entry reads as not
    ''' running.
    ''' </summary>
    Private processNames() As String
    ''' <summary>
    ''' Two fixed names; IsRunning reports any file name contained in either of them as running.
    ''' </summary>
    Private extraNames() As String
    Private appPath As String
    ''' <summary>
    ''' Counts unknown enabled entries, but only when MarkItem is called with silent False; Reload
    ''' passes True throughout, so Reload never changes it.
    ''' </summary>
    Private unknownCount As Short
    Private currentFile As ItemFile
    ''' <summary>
    ''' Icons receives one entry, possibly Nothing, immediately before each item is added here, so
    ''' both lists grow together index by index.
    ''' </summary>
    Public ListItems As New List(Of ListViewItem)
    Public Icons As New List(Of Icon)

    ''' <summary>
    ''' appPath must be set before SavedEntryList is read, because that property builds its file
    ''' path from appPath.
    ''' </summary>
    Public Sub New()
        columns = New String(6) {}
        appPath = Application.StartupPath
        unknownCount = 0
        knownEntries = SavedEntryList
        Me.extraNames = New String() {Decode("", 4), Decode("", 4)}
    End Sub

    ''' <summary>
    ''' Processes are collected before any scan because IsRunning, called while each item is built,
    ''' reads processNames.
    ''' </summary>
    Public Sub Reload()
        ListItems.Clear()
        Icons.Clear()
        CollectRunningProcesses()
        ScanCommonFolders(True)
        ScanUserFolders(True)
        LoadMachineRunEntries(True)
        LoadMachineStartupEntries(True)
        LoadMachineWinlogonEntries(True)
        LoadMachineShellEntries(True)
        LoadMachineAllEntries(True)
        LoadUserShellEntries(True)
        LoadUserStartupEntries(True)
        LoadUserAllEntries(True)
    End Sub

    ''' <summary>
    ''' location is a RegistryKey or a folder path string, as returned by GetStartupLocation. The
    ''' late-bound call is tried first; if it throws, location is treated as a folder, which is
    ''' created if needed, and an ItemFile named after name plus a suffix receives target through a
    ''' and is then closed off with d.
    ''' </summary>
    Public Sub SaveEntry(ByVal location As Object, ByVal name As String, ByVal target As String)
        Try
            CallByName(location, Decode("", 14), CallType.Method, name, target)
        Catch ex As Exception
            If Not Directory.Exists(CStr(location)) Then
                Directory.CreateDirectory(CStr(location))
            End If
            currentFile = New ItemFile(CStr(location & Path.DirectorySeparatorChar & name & Decode("", 14)))
            currentFile.a(target)
            currentFile.d()
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' enabled selects one of two tables of location names. Most cases open or create a subkey
    ''' under LocalMachine or CurrentUser, which CreateSubKey returns as a writable key. The others
    ''' return a folder path string built from a registry value or a special folder.
    ''' Registry.GetValue gives Nothing when the key is missing, which callers turn into "" through
    ''' CStr.
    ''' </summary>
    Public Function GetStartupLocation(ByVal locationName As String, ByVal enabled As Boolean) As Object
        If enabled Then
            Select Case locationName
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.GetValue(Decode("", 1), Decode("", 1), Nothing)
                Case Decode("", 1)
                    Return Environment.GetFolderPath(Environment.SpecialFolder.Startup)
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
            End Select
        Else
            Select Case locationName
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return Registry.CurrentUser.CreateSubKey(Decode("", 1))
                Case Decode("", 1)
                    Return String.Concat(Registry.GetValue(Decode("", 1), Decode("", 1), Nothing), Decode("", 1))
                Case Decode("", 1)
                    Return Environment.GetFolderPath(Environment.SpecialFolder.Programs) & Decode("", 1)
                Case Decode("", 1)
                    Return Registry.LocalMachine.CreateSubKey(Decode("", 1))
            End Select
        End If
        ' Reached when the name matches no case; callers then build paths from an empty folder,
        ' and Directory.Exists("") is False, so scans skip it.
        Return ""
    End Function

    ''' <summary>
    ''' Subitem 6 decides the branch: one fixed marker means a registry value, removed by a
    ''' late-bound call on the key with the value name. Anything else is taken as a file extension
    ''' and the file is deleted. item.Checked picks the table the entry currently lives in.
    ''' </summary>
    Public Sub DeleteItemFile(ByVal item As ListViewItem)
        Try
            If item.SubItems(6).Text = Decode("", 15) Then
                CallByName(GetStartupLocation(item.SubItems(3).Text, item.Checked), Decode("", 15), CallType.Method, item.SubItems(0).Text, False)
            Else
                ' Path is folder, separator, name, a fixed suffix, then the extension; for folder
                ' C:\X, name App and extension lnk it is C:\X\App, the suffix, then lnk.
                File.Delete(CStr(GetStartupLocation(item.SubItems(3).Text, item.Checked) & Path.DirectorySeparatorChar & item.Text & Decode("", 15) & item.SubItems(6).Text))
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' enabled names the side the entry is on now; the entry goes to the opposite side.
    ''' </summary>
    Public Sub RenameItemFile(ByVal item As ListViewItem, ByVal enabled As Boolean)
        Dim sourcePath As String
        Dim targetFolder As String
        Dim targetPath As String
        Try
            If item.SubItems(6).Text = Decode("", 10) Then
                ' The copy is written before the original value is removed. SaveEntry catches its
                ' own failures, so the removal that follows still runs after a failed write.
                SaveEntry(GetStartupLocation(item.SubItems(3).Text, Not enabled), item.SubItems(0).Text, item.SubItems(1).Text)
                CallByName(GetStartupLocation(item.SubItems(3).Text, enabled), Decode("", 10), CallType.Method, item.SubItems(0).Text, False)
            Else
                ' The source is built on the current side and the target folder on the opposite
                ' side; the target folder is created first because File.Move does not create
                ' folders.
                sourcePath = CStr(GetStartupLocation(item.SubItems(3).Text, enabled) & Path.DirectorySeparatorChar & item.SubItems(0).Text & Decode("", 10) & item.SubItems(6).Text)
                targetFolder = CStr(GetStartupLocation(item.SubItems(3).Text, Not enabled))
                If Not Directory.Exists(targetFolder) Then
                    Directory.CreateDirectory(targetFolder)
                End If
                Try
                    targetPath = targetFolder & Path.DirectorySeparatorChar & item.SubItems(0).Text & Decode("", 10) & item.SubItems(6).Text
                    ' File.Move throws if the target already exists or the source is gone; the
                    ' inner catch then leaves subitem 5 unchanged, so it keeps pointing at the old
                    ' path.
                    File.Move(sourcePath, targetPath)
                    item.SubItems(5).Text = targetPath
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The enabled and disabled folders are scanned in separate Try blocks, so a failure on the
    ''' first does not stop the second.
    ''' </summary>
    Public Sub ScanCommonFolders(ByVal silent As Boolean)
        Dim folder As String
        Dim files() As String
        Try
            ' CStr turns a missing location (Nothing or "") into "", which Directory.Exists
            ' rejects, so nothing is listed.
            folder = CStr(GetStartupLocation(Decode("", 16), True))
            If Directory.Exists(folder) Then
                files = Directory.GetFiles(folder, Decode("", 16))
                AddFileEntries(files, True, Decode("", 16), silent)
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
        Try
            folder = CStr(GetStartupLocation(Decode("", 16), False))
            If Directory.Exists(folder) Then
                files = Directory.GetFiles(folder, Decode("", 16))
                AddFileEntries(files, False, Decode("", 16), silent)
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Same two-pass scan as ScanCommonFolders, for a second pair of folder locations.
    ''' </summary>
    Public Sub ScanUserFolders(ByVal silent As Boolean)
        Dim folder As String
        Dim files() As String
        Try
            folder = CStr(GetStartupLocation(Decode("", 19), True))
            If Directory.Exists(folder) Then
                files = Directory.GetFiles(folder, Decode("", 19))
                AddFileEntries(files, True, Decode("", 19), silent)
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
        Try
            folder = CStr(GetStartupLocation(Decode("", 19), False))
            If Directory.Exists(folder) Then
                files = Directory.GetFiles(folder, Decode("", 19))
                AddFileEntries(files, False, Decode("", 19), silent)
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' count restarts at 0 and each process resizes the array to count + 1, so after the loop its
    ''' length matches the processes recorded, and slots from an earlier call beyond that length are
    ''' dropped.
    ''' </summary>
    Public Sub CollectRunningProcesses()
        Dim count As Integer
        count = 0
        Try
            For Each proc As Process In Process.GetProcesses()
                Try
                    ReDim Preserve processNames(count)
                    Try
                        ' For every process except the two excluded names the module file name,
                        ' with its extension, is used. Reading MainModule throws for processes
                        ' that cannot be opened, and the catch falls back to the bare process
                        ' name.
                        If proc.ProcessName <> Decode("", 0) AndAlso proc.ProcessName <> Decode("", 0) Then
                            processNames(count) = proc.MainModule.ModuleName
                        Else
                            processNames(count) = proc.ProcessName
                        End If
                    Catch
                        processNames(count) = proc.ProcessName
                    End Try
                    count += 1
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each loader reads a key for its enabled entries, then a second key for its disabled entries,
    ''' under the same location label; items from the second read come out unchecked.
    ''' </summary>
    Public Sub LoadMachineRunEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 13), True, Decode("", 13), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 13), False, Decode("", 13), silent)
    End Sub

    ''' <summary>
    ''' Same enabled-then-disabled pair of reads for a second LocalMachine key.
    ''' </summary>
    Public Sub LoadMachineStartupEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 3), True, Decode("", 3), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 3), False, Decode("", 3), silent)
    End Sub

    ''' <summary>
    ''' Third enabled-then-disabled pair of reads under LocalMachine.
    ''' </summary>
    Public Sub LoadMachineWinlogonEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 10), True, Decode("", 10), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 10), False, Decode("", 10), silent)
    End Sub

    ''' <summary>
    ''' Fourth enabled-then-disabled pair of reads under LocalMachine.
    ''' </summary>
    Public Sub LoadMachineShellEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 8), True, Decode("", 8), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 8), False, Decode("", 8), silent)
    End Sub

    ''' <summary>
    ''' Three key pairs are read in full, and a fourth pair only for the value names that
    ''' ReadSelectedValues accepts.
    ''' </summary>
    Public Sub LoadMachineAllEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 15), True, Decode("", 15), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 15), False, Decode("", 15), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 15), True, Decode("", 15), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 15), False, Decode("", 15), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 15), True, Decode("", 15), silent)
        ReadRegistryValues(Registry.LocalMachine, Decode("", 15), False, Decode("", 15), silent)
        ReadSelectedValues(Registry.LocalMachine, Decode("", 15), True, Decode("", 15), silent)
        ReadSelectedValues(Registry.LocalMachine, Decode("", 15), False, Decode("", 15), silent)
    End Sub

    ''' <summary>
    ''' Same enabled-then-disabled pair of reads as the machine loaders, under CurrentUser.
    ''' </summary>
    Public Sub LoadUserShellEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 8), True, Decode("", 8), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 8), False, Decode("", 8), silent)
    End Sub

    ''' <summary>
    ''' Second enabled-then-disabled pair of reads under CurrentUser.
    ''' </summary>
    Public Sub LoadUserStartupEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 3), True, Decode("", 3), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 3), False, Decode("", 3), silent)
    End Sub

    ''' <summary>
    ''' CurrentUser counterpart of LoadMachineAllEntries: three full key pairs, then one pair
    ''' filtered by value name.
    ''' </summary>
    Public Sub LoadUserAllEntries(ByVal silent As Boolean)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 12), True, Decode("", 12), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 12), False, Decode("", 12), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 12), True, Decode("", 12), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 12), False, Decode("", 12), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 12), True, Decode("", 12), silent)
        ReadRegistryValues(Registry.CurrentUser, Decode("", 12), False, Decode("", 12), silent)
        ReadSelectedValues(Registry.CurrentUser, Decode("", 12), True, Decode("", 12), silent)
        ReadSelectedValues(Registry.CurrentUser, Decode("", 12), False, Decode("", 12), silent)
    End Sub

    ''' <summary>
    ''' OpenSubKey opens read-only and returns Nothing for a missing key, which adds nothing. One
    ''' Try covers the whole loop, so an exception stops the remaining values of this key.
    ''' </summary>
    Private Sub ReadRegistryValues(ByVal root As RegistryKey, ByVal subKeyPath As String, ByVal enabled As Boolean, ByVal locationName As String, ByVal silent As Boolean)
        Try
            Dim key As RegistryKey = root.OpenSubKey(subKeyPath)
            If key IsNot Nothing Then
                For Each valueName As String In key.GetValueNames()
                    AddRegistryEntry(key, valueName, enabled, locationName, silent)
                Next
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ReadRegistryValues, each value has its own Try, so one bad value does not stop the
    ''' rest.
    ''' </summary>
    Private Sub ReadSelectedValues(ByVal root As RegistryKey, ByVal subKeyPath As String, ByVal enabled As Boolean, ByVal locationName As String, ByVal silent As Boolean)
        Dim key As RegistryKey
        Try
            key = root.OpenSubKey(subKeyPath)
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
        If key Is Nothing Then
            Return
        End If
        Try
            For Each valueName As String In key.GetValueNames()
                Try
                    ' Only value names that, lowercased, equal one of the two fixed strings are
                    ' listed.
                    If valueName.ToLower() = Decode("", 4) OrElse valueName.ToLower() = Decode("", 4) Then
                        AddRegistryEntry(key, valueName, enabled, locationName, silent)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Private Function IsRunning(ByVal fileName As String) As Boolean
        Dim result As Boolean
        ' Returns early because InStr with an empty search string returns 1, which would make an
        ' empty name match every extra name.
        If fileName = "" Then
            Return False
        End If
        Try
            For Each processName As String In processNames
                ' Case-insensitive match on trimmed names, either whole or without the extension:
                ' for tool.exe, a recorded TOOL.EXE matches the first test and a recorded tool
                ' matches the second.
                If Trim(processName).ToUpper() = Trim(fileName).ToUpper() OrElse Trim(processName).ToUpper() = Path.GetFileNameWithoutExtension(fileName).ToUpper() Then
                    Return True
                End If
            Next
            For Each extraName As String In extraNames
                ' InStr is 1-based and returns 0 when the text is not found.
                If InStr(extraName.ToUpper(), fileName.ToUpper()) <> 0 Then
                    Return True
                End If
            Next
            result = False
        Catch ex As Exception
            ErrorLogger.a(ex)
            result = False
        End Try
        Return result
    End Function

    Private Sub AddRegistryEntry(ByVal key As RegistryKey, ByVal valueName As String, ByVal enabled As Boolean, ByVal locationName As String, ByVal silent As Boolean)
        Dim item As ListViewItem
        Dim itemIcon As Icon
        Try
            ' Skips the unnamed default value of the key.
            If valueName = "" Then
                Return
            End If
            columns(0) = valueName
            ' CStr throws for values such as binary data; the catch then drops this value and adds
            ' no item.
            columns(1) = CStr(key.GetValue(valueName))
            columns(5) = PathResolver.ResolveExecutablePath(columns(1))
            ' The two status texts differ only by whether the resolved path exists as a file.
            If columns(5) = "" OrElse Not PathResolver.IsExistingFile(columns(5)) Then
                columns(2) = Decode("", 6)
            Else
                columns(2) = Decode("", 6)
            End If
            columns(3) = Decode("", 6) & locationName
            ' Path.GetFileName("") is "", so an unresolved path always reads as not running.
            If IsRunning(Path.GetFileName(columns(5))) Then
                columns(4) = Decode("", 6)
            Else
                columns(4) = Decode("", 6)
            End If
            ' This fixed kind is what DeleteItemFile and RenameItemFile test in subitem 6 to
            ' choose between registry and file handling.
            columns(6) = Decode("", 6)
            item = New ListViewItem(columns)
            If columns(5) = "" Then
                Icons.Add(Nothing)
                item.ImageIndex = 0
            Else
                itemIcon = IconExtractor.a(columns(5), IconExtractor.IconFlags.SmallIcon, "")
                Icons.Add(itemIcon)
            End If
            ' Only enabled entries are checked against the known list; disabled ones are never
            ' marked.
            item.Checked = enabled
            If enabled Then
                MarkItem(item, silent)
            End If
            ListItems.Add(item)
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Private Sub AddFileEntries(ByVal files() As String, ByVal enabled As Boolean, ByVal locationName As String, ByVal silent As Boolean)
        Dim item As ListViewItem
        Dim itemIcon As Icon
        Try
            For Each filePath As String In files
                Try
                    ' One file name is skipped, compared in lower case.
                    If Path.GetFileName(filePath).ToLower() <> Decode("", 0) Then
                        columns(0) = Path.GetFileNameWithoutExtension(filePath)
                        ' Files with one particular extension have their target read through
                        ' ItemFile.b; any other file is listed as its own target.
                        If Path.GetExtension(filePath).ToLower() = Decode("", 0) Then
                            currentFile = New ItemFile(filePath)
                            columns(1) = currentFile.b()
                        Else
                            columns(1) = filePath
                        End If
                        ' Extension in lower case without the dot: App.LNK gives lnk. A file with
                        ' no extension makes Remove throw, and the per-file catch skips that file.
                        columns(6) = Path.GetExtension(filePath).ToLower().Remove(0, 1)
                        columns(5) = PathResolver.ResolveExecutablePath(columns(1))
                        If columns(5) = "" OrElse Not PathResolver.IsExistingFile(columns(5)) Then
                            columns(2) = Decode("", 0)
                        Else
                            columns(2) = Decode("", 0)
                        End If
                        columns(3) = Decode("", 0) & locationName
                        If IsRunning(Path.GetFileName(columns(5))) Then
                            columns(4) = Decode("", 0)
                        Else
                            columns(4) = Decode("", 0)
                        End If
                        item = New ListViewItem(columns)
                        ' Unlike AddRegistryEntry, ImageIndex is not set here when there is no
                        ' icon.
                        If columns(5) = "" Then
                            Icons.Add(Nothing)
                        Else
                            itemIcon = IconExtractor.a(columns(5), IconExtractor.IconFlags.SmallIcon, "")
                            Icons.Add(itemIcon)
                        End If
                        item.Checked = enabled
                        If enabled Then
                            MarkItem(item, silent)
                        End If
                        ListItems.Add(item)
                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
            Next
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads columns(1), so it must be called right after the item is built, before the next entry
    ''' overwrites the buffer.
    ''' </summary>
    Private Sub MarkItem(ByVal item As ListViewItem, ByVal silent As Boolean)
        Try
            ' Array.IndexOf is an exact, case-sensitive match; any target not in the list turns
            ' the row red with white text.
            If Not (knownEntries Is Nothing OrElse Array.IndexOf(knownEntries, columns(1)) >= 0) Then
                item.BackColor = Color.Red
                item.ForeColor = Color.White
                If Not silent Then
                    unknownCount += 1S
                End If
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the file line by line, one array slot per line.
    ''' </summary>
    Private ReadOnly Property SavedEntryList() As String()
        Get
            Dim reader As StreamReader
            Dim lines() As String
            Dim count As Short
            If File.Exists(appPath & Decode("", 12)) Then
                reader = New StreamReader(appPath & Decode("", 12))
                lines = Nothing
                count = 0
                Try
                    Do While reader.Peek() >= 0
                        ReDim Preserve lines(count)
                        lines(count) = reader.ReadLine()
                        count += 1S
                    Loop
                Catch ex As Exception
                    ErrorLogger.a(ex)
                Finally
                    ' The reader is closed in Finally, and the lines read before an error are
                    ' still returned; an empty file returns Nothing because lines never grows.
                    reader.Close()
                End Try
                Return lines
            Else
                Return Nothing
            End If
        End Get
    End Property
End Class
