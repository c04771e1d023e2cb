' Builds a list view of installed program entries from the registry subkeys under two machine-wide
' key paths, and fills in each row with a matching Start Menu file, an install folder, a date and
' an icon. LoadProgramList drives the scan. It first collects Start Menu file paths into AppFiles
' through ArrangeStartMenuItems and GetSubFiles, then optionally reads a saved name list, then
' calls Open once for each parent key. Open reuses the shared RegFiles array and the ListViewItem
' field for every subkey, so it builds rows one at a time. ExportListItems writes the row texts to
' a file that ReadExcludedNames and HighlightListItems read back, and any row whose name is absent
' from that file is coloured red.
Imports Microsoft.Win32
Imports System.IO

Public Class ProgramScanner
    ''' <summary>
    ''' Next free index in BadFileSystemList. Only a GetSubFiles call made with IncludeSubDirs True
    ''' resets it to zero, so the recursive calls and the second Start Menu scan append after
    ''' earlier entries.
    ''' </summary>
    Dim FileCount As Short
    ''' <summary>
    ''' Lines read from the saved list file, compared with each row's name in Open. It stays Nothing
    ''' until LoadProgramList finds auto-start enabled and the file present, and later calls keep
    ''' the previous value otherwise.
    ''' </summary>
    Dim ExcludedNames() As String
    ''' <summary>
    ''' File paths gathered by GetSubFiles, grown by one slot per file. After a reset, the first
    ''' ReDim Preserve shrinks it back to one slot, so a rescan rebuilds it from index zero.
    ''' </summary>
    Private BadFileSystemList() As String
    ''' <summary>
    ''' Nine-slot row buffer (0 to 8) handed to New ListViewItem. Open fills slot 0 with the name, 2
    ''' the date, 3 the command, 4 the subkey name, 5 the folder, 6 an icon file name, 7 the Name
    ''' argument and 8 the key path. Open does not assign slot 1.
    ''' </summary>
    Private RegFiles() As String
    Private AppFiles() As String

    ''' <summary>
    ''' Both paths are set in the constructor and opened under LocalMachine as registry key paths.
    ''' The second one is scanned only when the architecture string matches a specific value.
    ''' </summary>
    Private RegistryDirectory As String
    Private StartMenuDirectory As String
    ''' <summary>
    ''' Overwritten by Open for every subkey it visits. LoadRegistryEntries and ReadRegistryValues
    ''' declare their own local of the same name instead.
    ''' </summary>
    Private RegistryKey As RegistryKey
    Private ListViewItem As ListViewItem

    Public Sub LoadRegistryEntries(ByVal Command As String, ByVal ListView As ListView)
        Dim RegistryKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Command)
        Dim I As Byte

        I = 0
        If RegistryKey.GetValue(Decode("", 15), "") <> "" Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
            I = I + 1
        End If

        ' This row is always added. A stored value equal to 1 picks one text, and anything else,
        ' including a missing value that defaults to 0, picks the other.
        ListView.Items.Add(Decode("", 15))
        If RegistryKey.GetValue(Decode("", 15), 0) = 1 Then
            ListView.Items(I).SubItems.Add(Decode("", 15))
        Else
            ListView.Items(I).SubItems.Add(Decode("", 15))
        End If
        I = I + 1

        ' Here only a missing value is skipped, so an empty string still produces a row, unlike
        ' the blocks that compare against "".
        If RegistryKey.GetValue(Decode("", 15)) IsNot Nothing Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
            I = I + 1
        End If

        If RegistryKey.GetValue(Decode("", 15), "") <> "" Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
            I = I + 1
        End If

        If RegistryKey.GetValue(Decode("", 15), "") <> "" Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
            I = I + 1
        End If

        If RegistryKey.GetValue(Decode("", 15), "") <> "" Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
            I = I + 1
        End If

        If RegistryKey.GetValue(Decode("", 15), "") <> "" Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
            I = I + 1
        End If

        If RegistryKey.GetValue(Decode("", 15), "") <> "" Then
            ListView.Items.Add(Decode("", 15))
            ListView.Items(I).SubItems.Add(RegistryKey.GetValue(Decode("", 15)))
        End If

    End Sub

    ''' <summary>
    ''' Derives an install folder from a command line, or returns "" when the text is empty,
    ''' contains the marker, or gives a directory without the marker at position 2. Environment
    ''' variables are expanded before parsing. Exceptions from Path.GetDirectoryName are not caught
    ''' here and reach Open's Try.
    ''' </summary>
    Private Function ParseAppCommand(ByVal Key As String) As String
        Dim Delimiter As Byte
        Dim Result As String = Nothing
        Dim FinalResult As String

        Key = Key.ToLower
        If InStr(Key, Decode("", 1)) <> 0 Then
            FinalResult = ""
        Else
            Key = Environment.ExpandEnvironmentVariables(Key)
            If Key <> "" Then
                ' With no double quote the path is cut at a known token. Otherwise the text
                ' between the first pair of quotes is taken: "\"c:\app\x.exe\" /s" splits into "",
                ' "c:\app\x.exe", " /s", and element 1 is kept.
                If Key.Split(""""c).Length <= 1 Then
                    If InStr(Key, "/c") > 0 Then
                        Delimiter = InStr(Key, "/c")
                        Result = Key.Substring(1, Delimiter + 3)
                    ElseIf InStr(Key, ".exe") > 0 Then
                        ' InStr is 1-based. For "c:\a\b.exe /s" it returns 7, Substring(0, 9)
                        ' keeps "c:\a\b.ex", and GetDirectoryName still yields "c:\a" because only
                        ' the folder is used.
                        Delimiter = InStr(Key, ".exe")
                        Result = Key.Substring(0, Delimiter + 2)
                    ElseIf InStr(Key, Decode("", 1)) > 0 Then
                        Delimiter = InStr(Key, Decode("", 1))
                        Result = Key.Substring(Delimiter + 3, Key.Length - Delimiter - 3)
                        If InStr(Result, Decode("", 1)) > 0 Then
                            Delimiter = InStr(Result, Decode("", 1))
                            Result = Result.Substring(Delimiter - 2)
                        End If
                    Else
                        Result = Key
                    End If
                Else
                    Result = Key.Split(""""c)(1)
                End If

                Result = System.IO.Path.GetDirectoryName(Result)

                ' Only a result with the marker exactly at position 2 survives. A match at 3 or
                ' anywhere other than 2, including no match, gives "".
                If InStr(Result, Decode("", 1)) = 3 OrElse InStr(Result, Decode("", 1)) <> 2 Then
                    FinalResult = ""
                Else
                    FinalResult = Result
                End If
            Else
                FinalResult = ""
            End If
        End If
        Return FinalResult
    End Function

    ''' <summary>
    ''' Returns a size string from the entry's registry value, or from the folder when that value is
    ''' empty. Every non-empty result is divided by 1024 once more at the end. A folder of 5,242,880
    ''' bytes becomes 5120 and then 5, while a registry value is divided only once.
    ''' </summary>
    Public Function FormatEntrySize(ByVal KeyPath As String, ByVal SubKeyName As String, ByVal FolderPath As String) As String
        Dim Result As String

        Result = CStr(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyPath & Decode("", 13) & SubKeyName).GetValue(Decode("", 13), ""))

        If FolderPath <> "" AndAlso Result = "" Then
            ' A failed folder walk leaves Result as "", so the method returns "" instead of
            ' throwing.
            Try
                Result = Format(RegistryHelper.GetFolderSize(New DirectoryInfo(FolderPath)) / 1024, Decode("", 13))
            Catch ex As Exception

            End Try
        End If

        If Result <> "" Then
            ' CDbl must parse the formatted text back into a number. A non-numeric registry value
            ' throws to the caller.
            Result = Format(CDbl(Result) / 1024, Decode("", 13))
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Recursively collects files matching SearchPattern under FolderPath into BadFileSystemList.
    ''' IncludeSubDirs only controls the counter reset, since subfolders are always walked and the
    ''' recursive calls pass False to keep appending. An exception, such as a denied folder,
    ''' silently abandons the rest of that folder, and files already added remain.
    ''' </summary>
    Private Sub GetSubFiles(ByVal FolderPath As String, ByVal IncludeSubDirs As Boolean, ByVal SearchPattern As String)
        Dim AppFiles() As String
        Dim AppFile As String

        Try
            If IncludeSubDirs = True Then
                FileCount = 0
            End If
            AppFiles = Directory.GetFiles(FolderPath, SearchPattern)
            For Each AppFile In AppFiles
                ReDim Preserve BadFileSystemList(FileCount)
                BadFileSystemList(FileCount) = AppFile
                FileCount = FileCount + 1
            Next
            AppFiles = Directory.GetDirectories(FolderPath)
            For Each SubFolder As String In AppFiles
                GetSubFiles(SubFolder, False, SearchPattern)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the path of the largest matching file, not a size, or "" when none match. The first
    ''' file seeds the comparison and ties keep the earlier file.
    ''' </summary>
    Private Function GetFirstFileSize(ByVal DirectoryPath As String) As String
        Dim AppFiles() As String
        Dim AppFile As String
        Dim MaxSize As String
        Dim Result As String

        If Directory.GetFiles(DirectoryPath, Decode("", 15)).Length > 0 Then
            MaxSize = ""
            AppFiles = Directory.GetFiles(DirectoryPath, Decode("", 15))
            For Each AppFile In AppFiles
                If MaxSize = "" Then
                    MaxSize = AppFile
                    Continue For
                End If
                Select Case New FileInfo(AppFile).Length > New FileInfo(MaxSize).Length
                    Case True
                        MaxSize = AppFile
                    Case False
                End Select
            Next
            Result = MaxSize
        Else
            Result = ""
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Searches five registry roots in index order and returns the first subkey value that contains
    ''' Command, or "" if none does. Roots that fail to open or have no subkeys are skipped. An
    ''' exception while opening a subkey ends the whole entry in Open's Catch.
    ''' </summary>
    Private Function GetLauncherPath(ByVal Command As String) As String
        Dim RegistryKeyValue As String
        Dim SubKeyNames() As String
        Dim SubKeyName As String
        Dim RegistryMainKeyPaths(4) As RegistryKey
        Dim Index As Byte

        RegistryMainKeyPaths(0) = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Decode("", 19))
        RegistryMainKeyPaths(1) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Decode("", 19))
        RegistryMainKeyPaths(2) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Decode("", 19))
        RegistryMainKeyPaths(3) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Decode("", 19))
        RegistryMainKeyPaths(4) = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Decode("", 19))

        For Index = 0 To 4
            If RegistryMainKeyPaths(Index) Is Nothing OrElse RegistryMainKeyPaths(Index).GetSubKeyNames.Length <= 0 Then Continue For

            SubKeyNames = RegistryMainKeyPaths(Index).GetSubKeyNames
            For Each SubKeyName In SubKeyNames
                RegistryKeyValue = CStr(RegistryMainKeyPaths(Index).OpenSubKey(SubKeyName).GetValue(Decode("", 19), ""))
                If RegistryKeyValue <> "" AndAlso InStr(RegistryKeyValue, Command) > 0 Then
                    Return RegistryKeyValue
                End If
            Next
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Turns each subkey of ParentKey into a list view row, using the class-level RegFiles,
    ''' RegistryKey and ListViewItem. GetSubKeyNames runs before the per-subkey Try, so a Nothing
    ''' ParentKey throws to the caller. Any failure inside one subkey drops only that subkey.
    ''' </summary>
    Private Sub Open(ByVal Name As String, ByVal ParentKey As RegistryKey, ByVal KeyPath As String, ByVal ListView As ListView, ByVal SmallImageList As ImageList, ByVal LargeImageList As ImageList)
        Dim SubKeyName As String
        Dim EntryFile As ItemFile = Nothing
        Dim IconPath As String = Nothing
        Dim EntryIcon As Icon = Nothing
        Dim IconFile As String
        Dim IconIndex As String
        Dim FileName As String = Nothing

        For Each SubKeyName In ParentKey.GetSubKeyNames()
            Try
                ' When notifications are on, subkeys whose names match the filter are skipped
                ' before any work. The same test is repeated on the finished row's text further
                ' down.
                If RegistryHelper.ShowNotifications Then
                    If SubKeyName.StartsWith(Decode("", 9)) OrElse SubKeyName.Contains(Decode("", 9)) OrElse SubKeyName.Contains(Decode("", 9)) Then Continue For
                End If

                RegistryKey = ParentKey.OpenSubKey(SubKeyName)
                If RegistryKey.GetValueNames() IsNot Nothing Then
                    RegFiles(7) = Name
                    RegFiles(8) = KeyPath
                    RegFiles(4) = SubKeyName
                    RegFiles(0) = CStr(RegistryKey.GetValue(Decode("", 9), ""))
                    RegFiles(3) = CStr(RegistryKey.GetValue(Decode("", 9), ""))

                    ' Only subkeys that have both a name value and a command value become rows.
                    If RegFiles(0) <> "" AndAlso RegFiles(3) <> "" Then
                        ' ResolveEntryPath returns "" when no Start Menu file matches. The
                        ' ItemFile is built either way, and its getters feed the folder and icon
                        ' fallbacks.
                        EntryFile = New ItemFile(ResolveEntryPath(RegFiles(0)))
                        RegFiles(5) = String.Empty

                        ' Folder precedence is two registry values first, then the matched file's
                        ' working directory, then its target's folder, then a folder parsed from
                        ' the command. Slot 5 stays empty when all of these fail.
                        If RegistryKey.GetValue(Decode("", 9), "") <> "" Then
                            RegFiles(5) = CStr(RegistryKey.GetValue(Decode("", 9)))
                        ElseIf RegistryKey.GetValue(Decode("", 9), "") <> "" Then
                            RegFiles(5) = CStr(RegistryKey.GetValue(Decode("", 9)))
                        ElseIf EntryFile.GetWorkingDirectory() <> "" Then
                            RegFiles(5) = EntryFile.GetWorkingDirectory()
                        ElseIf EntryFile.GetTargetPath() <> "" Then
                            RegFiles(5) = System.IO.Path.GetDirectoryName(EntryFile.GetTargetPath())
                        ElseIf Not SubKeyName.StartsWith(Decode("", 9)) AndAlso ParseAppCommand(RegFiles(3)) <> "" Then
                            RegFiles(5) = ParseAppCommand(RegFiles(3))
                        End If

                        ' The date falls back to the folder's creation date only when the registry
                        ' date formats to "" and a folder was found.
                        RegFiles(2) = RegistryHelper.FormatDateKey(CStr(RegistryKey.GetValue(Decode("", 9), "")))
                        If RegFiles(2) = "" AndAlso RegFiles(5) <> "" Then
                            RegFiles(2) = CStr(New DirectoryInfo(RegFiles(5)).CreationTime.Date)
                        End If

                        IconPath = String.Empty
                        EntryIcon = Nothing

                        ' The registry icon value is accepted only if the first element of a
                        ' late-bound call on it names an existing file.
                        If RegistryKey.GetValue(Decode("", 9), "") <> "" AndAlso File.Exists(CStr(CallByName(RegistryKey.GetValue(Decode("", 9)), Decode("", 9), CallType.Method, Decode("", 9))(0))) Then
                            IconPath = CStr(RegistryKey.GetValue(Decode("", 9)))
                        End If

                        ' Later icon sources are tried only while IconPath is still empty: a
                        ' launcher value, then the file's icon location, then its target, then the
                        ' largest matching file in the folder.
                        If IconPath = "" AndAlso RegFiles(4).StartsWith(Decode("", 9)) Then
                            IconPath = GetLauncherPath(RegFiles(4))
                        End If

                        If IconPath = "" AndAlso EntryFile.GetIconLocation() <> "" Then
                            IconPath = EntryFile.GetIconLocation()
                        End If

                        If IconPath = "" AndAlso EntryFile.GetTargetPath() <> "" Then
                            IconPath = EntryFile.GetTargetPath()
                        End If

                        If IconPath = "" AndAlso RegFiles(5) <> "" AndAlso Directory.Exists(RegFiles(5)) Then
                            IconPath = GetFirstFileSize(RegFiles(5))
                        End If

                        RegFiles(6) = String.Empty
                        If IconPath <> "" Then
                            ' A "file,index" location is split on the comma. A non-numeric index
                            ' makes CInt throw and drops the entry. When extraction returns
                            ' Nothing, GetIcon on the whole path is tried instead.
                            If InStr(IconPath, Decode("", 9)) > 0 Then
                                IconFile = IconPath.Split(","c)(0)
                                IconIndex = IconPath.Split(","c)(1)
                                EntryIcon = IconHelper.ExtractIcon(IconFile, CInt(IconIndex))
                            End If

                            If EntryIcon Is Nothing Then
                                EntryIcon = IconHelper.GetIcon(IconPath, IconHelper.IconSize.Large, "")
                            End If

                            ' Slot 6 gets the icon file's base name only for the matching
                            ' extension, without the marker at position 3, and when the name is
                            ' none of the seven listed names.
                            If System.IO.Path.GetExtension(IconPath.Split(","c)(0)).ToLower() = Decode("", 9) AndAlso InStr(IconPath.ToLower(), Decode("", 9)) <> 3 Then
                                FileName = System.IO.Path.GetFileNameWithoutExtension(IconPath)
                                If FileName.ToLower <> Decode("", 9) AndAlso FileName.ToLower <> Decode("", 9) AndAlso FileName.ToLower <> Decode("", 9) AndAlso FileName.ToLower <> Decode("", 9) AndAlso FileName.ToLower <> Decode("", 9) AndAlso FileName.ToLower <> Decode("", 9) AndAlso FileName.ToLower <> Decode("", 9) Then
                                    RegFiles(6) = FileName
                                End If
                            End If
                        End If

                        ListViewItem = New ListViewItem(RegFiles)

                        ' Image index 0 is used when there is no icon, so both image lists need a
                        ' default image there. Each icon goes into both lists so that one index
                        ' serves small and large views.
                        If EntryIcon Is Nothing Then
                            ListViewItem.ImageIndex = 0
                        Else
                            SmallImageList.Images.Add(EntryIcon)
                            LargeImageList.Images.Add(EntryIcon)
                            ListViewItem.ImageIndex = SmallImageList.Images.Count - 1
                        End If

                        ' The row is red when the saved list exists and does not contain its name.
                        ' The same test is used in HighlightListItems.
                        If ExcludedNames IsNot Nothing AndAlso Array.IndexOf(ExcludedNames, RegFiles(0)) < 0 Then
                            ListViewItem.BackColor = Color.Red
                            ListViewItem.ForeColor = Color.White
                        End If

                        If RegistryHelper.ShowNotifications Then
                            If ListViewItem.Text.StartsWith(Decode("", 9)) OrElse ListViewItem.Text.Contains(Decode("", 9)) OrElse ListViewItem.Text.Contains(Decode("", 9)) Then Continue For
                        End If

                        ListView.Items.Add(ListViewItem)
                    End If
                End If
            Catch ex As Exception

            End Try
            ' Lets the form repaint and handle input between subkeys during a long scan.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' AppFiles must be filled before Open runs, because ResolveEntryPath reads it for every entry.
    ''' The architecture string is passed as Name and ends up in slot 7 of each first-pass row.
    ''' </summary>
    Public Sub LoadProgramList(ByVal ListView As ListView, ByVal SmallImageList As ImageList, ByVal LargeImageList As ImageList)
        Dim CurrentCommand As String
        Dim RegistryParentKey As RegistryKey

        CurrentCommand = SystemInfo.GetArchitecture()
        AppFiles = ArrangeStartMenuItems()

        If RegistryHelper.AutoStartEnabled AndAlso File.Exists(RegistryHelper._appFolder) Then
            ExcludedNames = ReadExcludedNames()
        End If

        RegistryParentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegistryDirectory)

        Open(CurrentCommand, RegistryParentKey, RegistryDirectory, ListView, SmallImageList, LargeImageList)

        If CurrentCommand = Decode("", 9) Then

            RegistryParentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(StartMenuDirectory)

            Open(Decode("", 9), RegistryParentKey, StartMenuDirectory, ListView, SmallImageList, LargeImageList)

        End If

    End Sub

    ''' <summary>
    ''' Resets every row to black on white when auto-start is off. Otherwise it marks rows missing
    ''' from the saved list in red. Rows found in the list keep their current colours, and an empty
    ''' or missing file changes nothing.
    ''' </summary>
    Public Sub HighlightListItems(ByVal ListView As ListView)
        Dim BadSubKeys() As String

        If Not RegistryHelper.AutoStartEnabled Then
            For Each ReleasedItem As ListViewItem In ListView.Items
                ReleasedItem.BackColor = Color.White
                ReleasedItem.ForeColor = Color.Black
            Next
        ElseIf File.Exists(RegistryHelper._appFolder) Then

            BadSubKeys = ReadExcludedNames()

            If BadSubKeys IsNot Nothing Then
                For Each BadSubKey As ListViewItem In ListView.Items
                    If Array.IndexOf(BadSubKeys, BadSubKey.Text) < 0 Then
                        BadSubKey.BackColor = Color.Red
                        BadSubKey.ForeColor = Color.White
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the list file with each row's Text, one per line, which is slot 0 as compared
    ''' later. The writer is created outside the Try, so a failure to open the file reaches the
    ''' caller, while write errors are shown in a message box.
    ''' </summary>
    Public Sub ExportListItems(ByVal ListView As ListView)

        Dim BadSubKeys As System.IO.StreamWriter

        BadSubKeys = New System.IO.StreamWriter(RegistryHelper._appFolder, False)

        Try
            For Each KeyFiles As ListViewItem In ListView.Items

                BadSubKeys.WriteLine(KeyFiles.Text)

            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            BadSubKeys.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads every line into an array grown one slot at a time. An empty file returns Nothing, not
    ''' an empty array, which is why callers test IsNot Nothing. The reader is created outside the
    ''' Try, so a missing file throws to the caller.
    ''' </summary>
    Public Function ReadExcludedNames() As String()
        Dim BadSubKeys As System.IO.StreamReader
        Dim Result() As String
        Dim I As Short

        BadSubKeys = New System.IO.StreamReader(RegistryHelper._appFolder)
        Result = Nothing
        I = 0
        Try
            Do While BadSubKeys.Peek() >= 0

                ReDim Preserve Result(I)
                Result(I) = BadSubKeys.ReadLine()
                I = I + 1
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            BadSubKeys.Close()
        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Matches an entry name against the Start Menu paths in three passes of decreasing strictness.
    ''' The first pass needs an exact name, the second a file name containing the entry name, and
    ''' the third an entry name containing the file name. For entry "foo bar", a file named "foo bar
    ''' tools" matches in pass two and "foo" in pass three. AppFiles must already be set by
    ''' LoadProgramList.
    ''' </summary>
    Public Function ResolveEntryPath(ByVal EntryName As String) As String
        Dim StartMenuFile As String
        Dim FileName As String

        For Each StartMenuFile In AppFiles
            FileName = System.IO.Path.GetFileNameWithoutExtension(StartMenuFile).ToLower()
            EntryName = EntryName.ToLower()
            ' Each pass skips files whose name contains the marker, or whose working directory or
            ' target has it at position 3.
            If Not FileName.Contains(Decode("", 18)) AndAlso EntryName = FileName AndAlso InStr(New ItemFile(StartMenuFile).GetWorkingDirectory().ToLower(), Decode("", 18)) <> 3 AndAlso InStr(New ItemFile(StartMenuFile).GetTargetPath().ToLower(), Decode("", 18)) <> 3 Then
                Return StartMenuFile
            End If
        Next

        For Each StartMenuFile In AppFiles
            FileName = System.IO.Path.GetFileNameWithoutExtension(StartMenuFile).ToLower()
            EntryName = EntryName.ToLower()
            If Not FileName.Contains(Decode("", 18)) AndAlso FileName.Contains(EntryName) AndAlso InStr(New ItemFile(StartMenuFile).GetWorkingDirectory().ToLower(), Decode("", 18)) <> 3 AndAlso InStr(New ItemFile(StartMenuFile).GetTargetPath().ToLower(), Decode("", 18)) <> 3 Then
                Return StartMenuFile
            End If
        Next

        For Each StartMenuFile In AppFiles
            FileName = System.IO.Path.GetFileNameWithoutExtension(StartMenuFile).ToLower()
            EntryName = EntryName.ToLower()
            If Not FileName.Contains(Decode("", 18)) AndAlso EntryName.Contains(FileName) AndAlso InStr(New ItemFile(StartMenuFile).GetWorkingDirectory().ToLower(), Decode("", 18)) <> 3 AndAlso InStr(New ItemFile(StartMenuFile).GetTargetPath().ToLower(), Decode("", 18)) <> 3 Then
                Return StartMenuFile
            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Returns three strings, each taken from the registry value when it is non-empty or from a
    ''' fallback text otherwise. A missing key throws at the first GetValue.
    ''' </summary>
    Public Function ReadRegistryValues(ByVal KeyPath As String) As String()
        Dim Values(2) As String
        Dim RegistryKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyPath)

        If RegistryKey.GetValue(Decode("", 3), "") <> "" Then
            Values(0) = CStr(RegistryKey.GetValue(Decode("", 3)))
        Else
            Values(0) = Decode("", 3)
        End If

        If RegistryKey.GetValue(Decode("", 3), "") <> "" Then
            Values(1) = CStr(RegistryKey.GetValue(Decode("", 3)))
        Else
            Values(1) = Decode("", 3)
        End If

        If RegistryKey.GetValue(Decode("", 3), "") <> "" Then
            Values(2) = CStr(RegistryKey.GetValue(Decode("", 3)))
        Else
            Values(2) = Decode("", 3)
        End If

        Return Values
    End Function

    ''' <summary>
    ''' Scans the user Start Menu with a counter reset, then appends the common path built from an
    ''' expanded variable plus a suffix. An empty array is returned when no file was found, so the
    ''' loops in ResolveEntryPath still run.
    ''' </summary>
    Private Function ArrangeStartMenuItems() As String()
        Dim StartMenuPath As String
        Dim CommonStartMenuPath As String

        StartMenuPath = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu).ToString()
        GetSubFiles(StartMenuPath, True, Decode("", 4))
        CommonStartMenuPath = Environment.ExpandEnvironmentVariables(Decode("", 4)) & Decode("", 4)
        GetSubFiles(CommonStartMenuPath, False, Decode("", 4))
        Return If(BadFileSystemList, New String() {})
    End Function

    Public Sub New()
        ' Open writes indexes 0 to 8, so the buffer must exist with nine slots before any scan.
        ReDim RegFiles(8)
        RegistryDirectory = Decode("", 2)
        StartMenuDirectory = Decode("", 2)
    End Sub
End Class
