' Scans one drive-rooted directory for items that can be removed and reports each one as a
' TrashElementUIComponent through the base class's RaiseFoundOrRemoved. StartScan chooses between
' a hard pass and a recursive walk. The hard pass covers fixed trash folders and path lists from
' PathList. The recursive walk's filters come from OptimizeTool.OptiToolSettings. Every item goes
' through AddItem, and CheckRunning is called throughout so a ScanAbortException can end the scan.
' Every catch block rethrows that exception and passes any other to ErrorReporter, so one
' unreadable file or folder does not stop the walk. The recursive helpers return results through
' the shared hasFiles and folderIsEmpty fields, so their calls must not overlap.
Imports System.IO
Imports Removal
Imports ListViews
Imports Forms

Namespace Dialogs
	Public Class FileScanner
		Inherits ScannerBase(Of TrashElementUIComponent)
		''' <summary>
		''' AddItem fills these four slots in order: path, size, type label and file date.
		''' </summary>
		Private ReadOnly itemValues(3) As String
		Private scanDirectory As String
		''' <summary>
		''' Like patterns that MatchesTempPatterns tests folder names against; the constructor fills
		''' it with two resource patterns.
		''' </summary>
		Private tempPatterns As Collections.ArrayList = New Collections.ArrayList
		''' <summary>
		''' Result of CheckFolderEmpty, which ScanProgramFiles reads right after each call.
		''' </summary>
		Private folderIsEmpty As Boolean = True
		''' <summary>
		''' Goes up by one for each item that AddItem raises without an error.
		''' </summary>
		Private foundCount As Long
		Private isAdding As Boolean
		Private shortcut As ShortcutFile
		''' <summary>
		''' Shared result of HasFilesInFolder and FindFilesInSubfolders; ScanEmptyFolders resets it
		''' before each folder.
		''' </summary>
		Private hasFiles As Boolean
		Private removeThumbsDb As Boolean

		''' <summary>
		''' The first character of the directory is used as its drive letter throughout, so the path
		''' must be non-empty and start with that letter.
		''' </summary>
		Public Sub New(ByVal izmereniDir As String)
			Me.scanDirectory = izmereniDir
			Me.tempPatterns.Add(ResourceText.Folder_UserTemp)
			Me.tempPatterns.Add(ResourceText.Folder_WindowsTemp)
			Me.removeThumbsDb = ShouldRemoveThumbsDb()
		End Sub

		''' <summary>
		''' HardScan on runs only the hard pass. HardScan off runs the root walk, preceded by the
		''' hard pass when the stored option is set.
		''' </summary>
		Protected Overrides Sub StartScan()
			If OptimizeTool.OptiToolSettings.HardScan OrElse BooleanOption.ReadBool(ResourceText.RegVal_Misc_TrashScanAll) Then
				ScanHardItems()
			End If
			If Not OptimizeTool.OptiToolSettings.HardScan Then
				ScanRoot(scanDirectory)
			End If
		End Sub

		Private Sub ScanHardItems()
			' The root trash folders are scanned only when the scan drive differs from the
			' user-profile drive. ScanHardTrashFiles covers the opposite case.
			If Environment.GetEnvironmentVariable(ResourceText.RegVal_Misc_UserProfile)(0) <> Me.scanDirectory(0) Then
				ScanTrashFolder(Me.scanDirectory(0) & ResourceText.Folder_RootTrash_1, ResourceText.Folder_WinTrash_2)
				ScanTrashFolder(Me.scanDirectory(0) & ResourceText.Folder_RootTrash_2, ResourceText.Folder_WinTrash_2)
				ScanTrashFolder(Me.scanDirectory(0) & ResourceText.Folder_RootTrash_3, ResourceText.Folder_WinTrash_2)
			End If
			Dim profilesPath As String = Me.scanDirectory(0) & ResourceText.Folder_DocAndSettings
			ScanTrashFolder(profilesPath, ResourceText.Folder_DocAndSettings_Windows)
			' The array is a flat list of (folder, label) pairs, so i steps by 2: index 0 is a
			' folder, index 1 is its label, and index 2 is the next folder.
			Dim hardScanItems() As String = PathList.GetHardScanItems
			Dim i As Integer = 0
			Do While (i < hardScanItems.Length)
				ScanTrashFolder(hardScanItems(i), hardScanItems((i + 1)))
				i += 2
			Loop
			ScanHardTrashFiles()
		End Sub

		''' <summary>
		''' Folders on a different drive from the scan directory are skipped. Files are reported one
		''' by one with their length. Each immediate subfolder is reported as one item sized by
		''' GetDirectorySize and is not walked further. typDir prefixes the restore label.
		''' </summary>
		Private Sub ScanTrashFolder(ByVal dir As String, ByVal typDir As String)
			Try
				If (dir(0) <> Me.scanDirectory(0)) Then
					Return
				End If
				Dim dire As DirectoryInfo = New DirectoryInfo(dir)
				If dire.Exists Then
					Dim files() As FileInfo = dire.GetFiles
					Dim file As FileInfo
					For Each file In files
						' This per-file handler reports a failure and moves on to the next file.
						Try
							Me.GetTipLabel().Text = file.FullName
							Me.CheckRunning()
							Me.AddItem(True, file.FullName, file.Length.ToString, (typDir + ResourceText.Restore_FileFromTrash))
						Catch exception1 As ScanAbortException
							Throw
						Catch exception2 As Exception
							ErrorReporter.Report(exception2)
						End Try
					Next

					Dim dirs() As DirectoryInfo = dire.GetDirectories
					Dim i As DirectoryInfo
					For Each i In dirs
						' An error here, including one thrown by GetDirectorySize, reaches the
						' outer handler, so the remaining subfolders of this folder are not
						' reported.
						Me.AddItem(False, i.FullName, GetDirectorySize(i).ToString, (typDir + ResourceText.Restore_DirectoryFromTrash))
					Next
				End If
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub

		Private Sub ScanHardTrashFiles()
			Try
				Dim drive As Char = Environment.GetEnvironmentVariable(ResourceText.RegVal_Misc_UserProfile)(0)
				If (Me.scanDirectory(0) <> drive) Then
					Return
				End If
				' This uses the same pair layout as GetHardScanItems: a file path followed by its
				' label.
				Dim trashfiles() As String = PathList.GetHardScanTrash
				Dim i As Integer = 0
				Do While (i < trashfiles.Length)
					Dim trashfile As FileInfo = New FileInfo(trashfiles(i))
					Me.GetTipLabel().Text = trashfiles(i)
					Me.CheckRunning()
					' A missing file is skipped, but the tip label and the abort check still run
					' for it.
					If trashfile.Exists Then
						Me.AddItem(True, trashfile.FullName, trashfile.Length.ToString, trashfiles((i + 1)))
					End If
					i += 2
				Loop
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
			End Try
		End Sub

		''' <summary>
		''' Recursively adds the file lengths of the folder and all nested folders; an empty tree
		''' gives 0. Nothing is caught here, so one unreadable folder makes the whole call throw to
		''' the caller.
		''' </summary>
		Public Shared Function GetDirectorySize(ByVal dirInfo As DirectoryInfo) As Long
			Dim size As Long = CLng(0)
			Dim files() As FileInfo = dirInfo.GetFiles
			Dim fi As FileInfo
			For Each fi In files
				size = (size + fi.Length)
			Next

			Dim dirs() As DirectoryInfo = dirInfo.GetDirectories
			Dim di As DirectoryInfo
			For Each di In dirs
				size = (size + GetDirectorySize(di))
			Next
			Return size
		End Function

		''' <summary>
		''' The size string must parse with Convert.ToInt64. If it does not, the error is reported
		''' and the item is neither raised nor counted. For example, "0" gives 0, while an empty
		''' string fails.
		''' </summary>
		Private Sub AddItem(ByVal isFile As Boolean, ByVal path As String, ByVal size As String, ByVal typ As String)
			Try
				Me.isAdding = True
				Me.itemValues(0) = path
				Me.itemValues(1) = size
				Me.itemValues(2) = typ
				Me.itemValues(3) = FileHelper.GetFileDate(path)
				Dim trzbakomp As TrashElementUIComponent = New TrashElementUIComponent(isFile, path, size, Convert.ToInt64(size), typ, FileHelper.GetFileDate(path))
				Me.RaiseFoundOrRemoved(trzbakomp)
				Me.foundCount = (Me.foundCount + CLng(1))
				' Checking right after each report lets an abort take effect before the next item.
				Me.CheckRunning()
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
			End Try
			Me.isAdding = False
		End Sub

		''' <summary>
		''' The thumbs rule comes before the exclusions, and both compare the lowercased name, so
		''' the resource values need to be lowercase to match. After that, the two settings decide
		''' which FileHelper checks must be False. Programs on and others off requires only that
		''' isTemp is False. Programs off and others on requires only that isInstall is False. Both
		''' on requires both to be False. Both off accepts the file. An error gives False.
		''' </summary>
		Private Function IsRemovableFile(ByVal filename As String) As Boolean
			Dim vysled As Boolean = False
			Try
				Dim onlyname As String = IO.Path.GetFileName(filename).ToLower
				If (onlyname = ResourceText.SomeTrash_thumbsdb) AndAlso Me.removeThumbsDb Then
					Return True
				End If
				If ((onlyname = ResourceText.SomeTrash_descriptionion) OrElse (onlyname = ResourceText.SomeTrash_folderjpg)) Then
					Return False
				End If
				Dim isTemp As Boolean = FileHelper.MaBytProgramoveDoTemp(filename)
				Dim isInstall As Boolean = FileHelper.MaBytProgramoveDoInstall(filename)
				If (OptimizeTool.OptiToolSettings.RemoveProgramsFromTempDir And Not OptimizeTool.OptiToolSettings.RemoveOtherTemps) Then
					If Not isTemp Then
						vysled = True
					End If
					Return vysled
				End If
				If (Not OptimizeTool.OptiToolSettings.RemoveProgramsFromTempDir And OptimizeTool.OptiToolSettings.RemoveOtherTemps) Then
					If Not isInstall Then
						vysled = True
					End If
					Return vysled
				End If
				If (OptimizeTool.OptiToolSettings.RemoveProgramsFromTempDir And OptimizeTool.OptiToolSettings.RemoveOtherTemps) Then
					If (Not isTemp And Not isInstall) Then
						vysled = True
					End If
					Return vysled
				End If
				If Not OptimizeTool.OptiToolSettings.RemoveProgramsFromTempDir And Not OptimizeTool.OptiToolSettings.RemoveOtherTemps Then
					Return True
				End If
				vysled = False
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
			End Try
			Return vysled
		End Function

		''' <summary>
		''' A folder passes only when both FileHelper checks are False and none of the four resource
		''' substrings appears in the lowercased path. InStr returns 0 when a substring is absent,
		''' and the comparison is binary, so the resource values need to be lowercase.
		''' </summary>
		Private Shared Function IsRemovableFolder(ByVal filename As String) As Boolean
			Dim vysled As Boolean = False
			Try
				If Not FileHelper.JeToOdlozeny(filename) AndAlso Not FileHelper.JeToExe(filename) AndAlso InStr(filename.ToLower, ResourceText.Folder_Windows_Update, CompareMethod.Binary) = 0 AndAlso InStr(filename.ToLower, ResourceText.Folder_Windows_AutoUpdate, CompareMethod.Binary) = 0 AndAlso InStr(filename.ToLower, ResourceText.Folder_Common_Files, CompareMethod.Binary) = 0 AndAlso InStr(filename.ToLower, ResourceText.Folder_SoftwareDistribution_DataStore, CompareMethod.Binary) = 0 Then
					vysled = True
				End If
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
			End Try
			Return vysled
		End Function

		''' <summary>
		''' Always True, so the thumbs rule in IsRemovableFile applies whenever the name matches.
		''' </summary>
		Private Shared Function ShouldRemoveThumbsDb() As Boolean
			Return True
		End Function

		''' <summary>
		''' Walks subfolders depth-first and stops, at every level, at the first subfolder that holds
		''' counting files.
		''' </summary>
		Private Sub FindFilesInSubfolders(ByVal tempPath As String)
			Try
				Dim subfolder As String
				For Each subfolder In Directory.GetDirectories(tempPath)
					Try
						' A hit also sets hasFiles to True, which is what callers read after the
						' return.
						If Me.HasFilesInFolder(subfolder) Then
							Return
						End If
						Me.FindFilesInSubfolders(subfolder)
						' After the recursive call, hasFiles tells whether a deeper level found
						' files. In that case this level stops too, without checking further
						' siblings.
						If Me.hasFiles Then
							Return
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub

		''' <summary>
		''' GetFiles returns full paths, so the ignored-file value is compared with the lowercased
		''' file name. A folder holding only that file counts as having no files, while two or
		''' more files always count. On an error the result is False and hasFiles is left unchanged.
		''' </summary>
		Private Function HasFilesInFolder(ByVal path As String) As Boolean
			Dim vysled As Boolean = False
			Try
				If ((Directory.GetFiles(path).Length = 1) AndAlso (IO.Path.GetFileName(Directory.GetFiles(path)(0)).ToLower <> ResourceText.SomeTrash_IgnoredFile)) Then
					Me.hasFiles = True
					Return True
				End If
				If (Directory.GetFiles(path).Length > 1) Then
					Me.hasFiles = True
					Return True
				End If
				Me.hasFiles = False
				vysled = False
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
			End Try
			Return vysled
		End Function

		''' <summary>
		''' A folder is reported as an empty program-menu folder when neither it nor any nested
		''' subfolder holds counting files. Its size is the Default_0 string.
		''' </summary>
		Private Sub ScanEmptyFolders(ByVal dirs As IEnumerable(Of String))
			Try
				Dim subfolder As String
				For Each subfolder In dirs
					Try
						' The reset keeps an earlier folder's True from carrying over, for example
						' when HasFilesInFolder fails and leaves the field unchanged.
						Me.hasFiles = False
						If Not Me.HasFilesInFolder(subfolder) Then
							Me.FindFilesInSubfolders(subfolder)
						End If
						If Not Me.hasFiles Then
							Me.AddItem(False, subfolder, ResourceText.Default_0, ResourceText.Restore_EmptyProgramMenuFolder)
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub

		''' <summary>
		''' Only files with the shortcut extension are checked, and the parsed shortcut is kept in a
		''' field. A shortcut counts as broken when its target does not start with the network
		''' marker and neither the target nor the same path on the shortcut's own drive exists as a
		''' file or folder. For example, D:\x.lnk pointing to C:\App\a.exe also tries D:\App\a.exe.
		''' An empty target throws on index 0, which is reported and gives False.
		''' </summary>
		Private Function IsBrokenShortcut(ByVal fileName As String) As Boolean
			Dim vysled As Boolean = False
			Try
				Dim extension As String = IO.Path.GetExtension(fileName).ToLower
				If (extension = ResourceText.LnkExtension) Then
					Me.shortcut = New ShortcutFile(fileName)
					If CStr(Me.shortcut.TargetPath(0)) <> ResourceText.DriveNetwork AndAlso Not File.Exists(Me.shortcut.TargetPath) AndAlso Not Directory.Exists(Me.shortcut.TargetPath) AndAlso Not File.Exists(CStr(fileName(0)) & Me.shortcut.TargetPath.Remove(0, 1)) AndAlso Not Directory.Exists(CStr(fileName(0)) & Me.shortcut.TargetPath.Remove(0, 1)) Then
						vysled = True
					End If
				End If
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
			End Try
			Return vysled
		End Function

		''' <summary>
		''' Both the file name and each pattern are lowercased before the Like test, so matching
		''' ignores case, and the first match returns True. For example, "*.tmp" matches "a.tmp". A
		''' Nothing or empty list gives False.
		''' </summary>
		Private Shared Function MatchesNames(ByVal filename As String) As Boolean
			Dim vysled As Boolean = False
			If OptimizeTool.OptiToolSettings.Names Is Nothing OrElse (OptimizeTool.OptiToolSettings.Names.Count = 0) Then
				Return False
			End If
			Try
				Dim regexp As String
				For Each regexp In OptimizeTool.OptiToolSettings.Names
					Try
						If IO.Path.GetFileName(filename).ToLower Like regexp.ToLower Then
							Return True
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
				Return vysled
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
			Return vysled
		End Function

		''' <summary>
		''' The result is True when the lowercased path contains any HardScanExceptions entry. When
		''' SelectFilesAndFolders is set, it is also True when the path lies in the user temp path
		''' or in the temp folder under the parent of the system directory.
		''' </summary>
		Private Shared Function IsExcluded(ByVal filename As String) As Boolean
			Dim vysled As Boolean = False
			Try
				Dim state As String
				' If the exception list is Nothing, the error is reported by the outer handler and
				' the temp-path test below still runs.
				For Each state In OptimizeTool.OptiToolSettings.HardScanExceptions
					Try
						If (InStr(filename.ToLower, state.ToLower, CompareMethod.Binary) > 0) Then
							Return True
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
			If OptimizeTool.OptiToolSettings.SelectFilesAndFolders Then
				Try
					If ((InStr(filename.ToLower, System.IO.Path.GetTempPath.ToLower, CompareMethod.Binary) <= 0) AndAlso (InStr(filename.ToLower, (Directory.GetParent(Environment.SystemDirectory).ToString & ResourceText.Folder_Temp).ToLower, CompareMethod.Binary) <= 0)) Then
						Return vysled
					End If
					vysled = True
				Catch exception5 As ScanAbortException
					Throw
				Catch exception6 As Exception
					ErrorReporter.Report(exception6)
				End Try
			End If
			Return vysled
		End Function

		''' <summary>
		''' Works like MatchesNames but uses tempPatterns. For a folder path, GetFileName yields the
		''' last path segment.
		''' </summary>
		Private Function MatchesTempPatterns(ByVal filename As String) As Boolean
			Dim vysled As Boolean = False
			Try
				Dim regexp As String
				For Each regexp In Me.tempPatterns
					Try
						If IO.Path.GetFileName(filename).ToLower Like regexp.ToLower Then
							Return True
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
				Return vysled
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
			Return vysled
		End Function

		''' <summary>
		''' Runs ScanAllFiles on every nested subfolder. A subfolder whose lowercased path contains
		''' the Control_OptiToolCopy value is skipped together with its whole subtree, because the
		''' recursion sits inside the test.
		''' </summary>
		Private Sub ScanSubfolders(ByVal tempPath As String)
			Try
				Dim subfolder As String
				For Each subfolder In Directory.GetDirectories(tempPath)
					If (InStr(subfolder.ToLower, ResourceText.Control_OptiToolCopy, CompareMethod.Binary) = 0) Then
						Try
							Me.ScanAllFiles(subfolder)
							Me.ScanSubfolders(subfolder)
						Catch exception1 As ScanAbortException
							Throw
						Catch exception2 As Exception
							ErrorReporter.Report(exception2)
						End Try
					End If
					Me.CheckRunning()
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub

		''' <summary>
		''' For each file that passes IsRemovableFile, the first matching category wins: name
		''' pattern, then broken shortcut, then zero-length file.
		''' </summary>
		Private Sub ScanFiles(ByVal directoryFlds As String)
			Try
				Dim fileName As String
				For Each fileName In Directory.GetFiles(directoryFlds, ResourceText.Pattern_AllFiles)
					Try
						Me.GetTipLabel().Text = fileName
						Me.CheckRunning()
						If Me.IsRemovableFile(fileName) Then
							If MatchesNames(fileName) Then
								' The label starts with the extension uppercased and its dot
								' removed, so "a.tmp" gives "TMP". A file with no extension makes
								' Remove throw; the error is reported and the file is skipped.
								Me.AddItem(True, fileName, FileHelper.GetFileSize(fileName), (System.IO.Path.GetExtension(fileName).ToUpper.Remove(0, 1) + ResourceText.Restore_FileFromTrash))
							ElseIf OptimizeTool.OptiToolSettings.RemoveBrokenShortcuts AndAlso Me.IsBrokenShortcut(fileName) Then
								Me.AddItem(True, fileName, FileHelper.GetFileSize(fileName), ResourceText.Restore_BrokenShortcut)
							ElseIf OptimizeTool.OptiToolSettings.RemoveEmptyFiles AndAlso CDbl(FileHelper.GetFileSize(fileName)) = 0 AndAlso InStr(fileName.ToLower, ResourceText.Exclude_EmptyFile, CompareMethod.Binary) = 0 Then
								Me.AddItem(True, fileName, ResourceText.Default_0, ResourceText.Restore_EmptyFile)
							End If
							Me.CheckRunning()
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub

		''' <summary>
		''' Reports every file that passes IsRemovableFile, with no name, shortcut or size filter.
		''' TrimStart leaves an empty extension as it is, so a file without an extension still gets
		''' a label.
		''' </summary>
		Private Sub ScanAllFiles(ByVal directoryFlds As String)
			Try
				Dim fileName As String
				For Each fileName In Directory.GetFiles(directoryFlds)
					Me.GetTipLabel().Text = fileName
					Me.CheckRunning()
					Try
						If Me.IsRemovableFile(fileName) Then
							Me.AddItem(True, fileName, FileHelper.GetFileSize(fileName), (System.IO.Path.GetExtension(fileName).ToUpper.TrimStart("."c) + ResourceText.Restore_FileFromTrash))
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
					Me.CheckRunning()
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub

		''' <summary>
		''' Sets folderIsEmpty to False as soon as any folder in the tree holds a file, then stops
		''' descending. For example, A and B with no files and C with one file: C sets False, and
		''' the loops in B and A return at their next step. An unreadable folder counts as not
		''' empty.
		''' </summary>
		Private Sub CheckFolderEmpty(ByVal path As String)
			Try
				If (Directory.GetFiles(path).Length > 0) Then
					Me.folderIsEmpty = False
				Else
					Me.folderIsEmpty = True
				End If
			Catch exception1 As ScanAbortException
				Throw
			Catch exception2 As Exception
				ErrorReporter.Report(exception2)
				Me.folderIsEmpty = False
			End Try
			Try
				Dim subfolder As String
				For Each subfolder In Directory.GetDirectories(path)
					Try
						If Not Me.folderIsEmpty Then
							Return
						End If
						Me.CheckFolderEmpty(subfolder)
					Catch exception3 As ScanAbortException
						Throw
					Catch exception4 As Exception
						ErrorReporter.Report(exception4)
					End Try
				Next
			Catch exception5 As ScanAbortException
				Throw
			Catch exception6 As Exception
				ErrorReporter.Report(exception6)
			End Try
		End Sub

		''' <summary>
		''' Handles the files directly in the root first, then walks its subfolders recursively.
		''' </summary>
		Private Sub ScanFolder(ByVal path As String)
			Me.ScanFiles(path)
			Me.ScanFolders(path)
		End Sub

		''' <summary>
		''' Checks the direct subfolders of the parent of the current user's Programs folder, then
		''' those of Programs itself. It then repeats both checks on paths where the user name is
		''' swapped for the default-user values.
		''' </summary>
		Private Sub ScanProgramMenus()
			Try
				Dim profilesPath As String = Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.Programs)).ToString
				Dim profiles() As String = Directory.GetDirectories(profilesPath)
				Me.ScanEmptyFolders(profiles)
				Dim commonAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.Programs)
				Dim commonProfiles() As String = Directory.GetDirectories(commonAppData)
				Me.ScanEmptyFolders(commonProfiles)
				Dim profilesPath2 As String
				Dim commonAppData2 As String
				' When the user name is a whole path segment, Replace swaps it everywhere it
				' occurs in the path. Otherwise the path is split and rebuilt, and any segment
				' containing the name is replaced. The replacement segment is added without the
				' separator that other segments get.
				If (InStr(profilesPath, ((ResourceText.Backsplash + Environment.UserName) + ResourceText.Backsplash), CompareMethod.Binary) > 0) Then
					profilesPath2 = profilesPath.Replace(Environment.UserName, ResourceText.Name_Default_UserName)
					commonAppData2 = commonAppData.Replace(Environment.UserName, ResourceText.Name_Default_UserName)
				Else
					Dim newProfilesPath As String = ResourceText.Empty
					Dim newCommonAppData As String = ResourceText.Empty
					Dim profilesPathExploated() As String = profilesPath.Split(New Char() {CChar("\")})
					Dim commonAppDataExploated() As String = commonAppData.Split(New Char() {CChar("\")})
					Dim i As Short
					For i = 0 To (profilesPathExploated.Length - 1)
						Try
							If (InStr(profilesPathExploated(i), Environment.UserName, CompareMethod.Binary) > 0) Then
								newProfilesPath = (newProfilesPath + ResourceText.Name_Default_UserFolder)
							Else
								newProfilesPath = newProfilesPath + profilesPathExploated(i) + ResourceText.Backsplash
							End If
						Catch exception1 As ScanAbortException
							Throw
						Catch exception2 As Exception
							ErrorReporter.Report(exception2)
						End Try
					Next
					profilesPath2 = newProfilesPath
					Dim row As Short
					For row = 0 To (commonAppDataExploated.Length - 1)
						Try
							If (InStr(commonAppDataExploated(row), Environment.UserName, CompareMethod.Binary) > 0) Then
								newCommonAppData = (newCommonAppData + ResourceText.Name_Default_UserFolder)
							Else
								newCommonAppData = newCommonAppData + commonAppDataExploated(row) + ResourceText.Backsplash
							End If
						Catch exception3 As ScanAbortException
							Throw
						Catch exception4 As Exception
							ErrorReporter.Report(exception4)
						End Try
					Next
					commonAppData2 = newCommonAppData
				End If
				' If a rebuilt path does not exist, the outer handler reports the error and the
				' remaining scans are skipped.
				Dim profiles2_win As String() = Directory.GetDirectories(profilesPath2)
				Me.ScanEmptyFolders(profiles2_win)
				Dim commonProfiles2_win As String() = Directory.GetDirectories(commonAppData2)
				Me.ScanEmptyFolders(commonProfiles2_win)
			Catch exception5 As ScanAbortException
				Throw
			Catch exception6 As Exception
				ErrorReporter.Report(exception6)
			End Try
		End Sub

		''' <summary>
		''' A subfolder rejected by JeToOdlozeny or IsExcluded is skipped with its whole subtree.
		''' Otherwise the first match wins: a temp-pattern folder is reported with its size, a
		''' folder with no entries is reported as empty, and any other folder is descended into. The
		''' handled flag stops a reported folder from being walked, so its contents are not reported
		''' a second time.
		''' </summary>
		Private Sub ScanFolders(ByVal path As String)
			Try
				Dim subfolder As String
				For Each subfolder In Directory.GetDirectories(path)
					Try
						If Not FileHelper.JeToOdlozeny(subfolder) AndAlso Not IsExcluded(subfolder) Then
							Dim handled As Boolean = False
							Try
								If OptimizeTool.OptiToolSettings.RemoveTempFolders AndAlso Me.MatchesTempPatterns(subfolder) Then
									Me.AddItem(False, subfolder, FileHelper.GetFolderSize(subfolder), ResourceText.Restore_Trash_Empty_OGG)
									handled = True
								End If
							Catch exception1 As ScanAbortException
								Throw
							Catch exception2 As Exception
								ErrorReporter.Report(exception2)
							End Try
							If Not handled AndAlso OptimizeTool.OptiToolSettings.RemoveEmptyDirectories AndAlso IsRemovableFolder(subfolder) Then
								Try
									If Directory.GetFileSystemEntries(subfolder).Length = 0 Then
										Me.AddItem(False, subfolder, ResourceText.Default_0, ResourceText.Restore_EmptyDirectory)
										handled = True
									End If
								Catch exception3 As ScanAbortException
									Throw
								Catch exception4 As Exception
									ErrorReporter.Report(exception4)
								End Try
							End If
							If Not handled Then
								Me.CheckRunning()
								Me.ScanFiles(subfolder)
								Me.ScanFolders(subfolder)
							End If
						End If
					Catch exception5 As ScanAbortException
						Throw
					Catch exception6 As Exception
						ErrorReporter.Report(exception6)
					End Try
					Me.CheckRunning()
				Next
			Catch exception7 As ScanAbortException
				Throw
			Catch exception8 As Exception
				ErrorReporter.Report(exception8)
			End Try
		End Sub

		''' <summary>
		''' Reports files in the folder and in all its subfolders using only the IsRemovableFile
		''' filter.
		''' </summary>
		Private Sub ScanTempFolder(ByVal path As String)
			Me.GetTipLabel().Text = path
			Me.CheckRunning()
			Me.ScanAllFiles(path)
			Me.ScanSubfolders(path)
		End Sub

		Public Sub ScanRoot(ByVal rootPath As String)
			' Returns early when there are no name patterns and every flag is off.
			If OptimizeTool.OptiToolSettings.Names Is Nothing OrElse OptimizeTool.OptiToolSettings.Names.Count = 0 Then
				If Not OptimizeTool.OptiToolSettings.RemoveTemporaryDotNETFiles AndAlso Not OptimizeTool.OptiToolSettings.RemoveBrokenShortcuts AndAlso _
				   Not OptimizeTool.OptiToolSettings.RemoveEmptyDirectories AndAlso Not OptimizeTool.OptiToolSettings.RemoveUnusedOgg AndAlso _
				   Not OptimizeTool.OptiToolSettings.SelectFilesAndFolders AndAlso Not OptimizeTool.OptiToolSettings.RemoveTempFolders AndAlso _
				   Not OptimizeTool.OptiToolSettings.RemoveEmptyFiles Then
					Return
				End If
			End If
			' Only names and these four flags feed the walk's filters. The other flags alone do
			' not start it, because ScanAll handles them.
			If (OptimizeTool.OptiToolSettings.Names IsNot Nothing AndAlso OptimizeTool.OptiToolSettings.Names.Count > 0) OrElse _
			   OptimizeTool.OptiToolSettings.RemoveBrokenShortcuts OrElse OptimizeTool.OptiToolSettings.RemoveEmptyDirectories OrElse _
			   OptimizeTool.OptiToolSettings.RemoveTempFolders OrElse OptimizeTool.OptiToolSettings.RemoveEmptyFiles Then
				Me.ScanFolder(rootPath)
			End If
		End Sub

		''' <summary>
		''' Runs each pass whose setting is on; the passes are independent of ScanRoot.
		''' </summary>
		Public Sub ScanAll()
			If OptimizeTool.OptiToolSettings.SelectFilesAndFolders Then
				ScanTempFolder(System.IO.Path.GetTempPath)
				ScanTempFolder(Directory.GetParent(Environment.SystemDirectory).ToString & ResourceText.Folder_Temp)
			End If
			If OptimizeTool.OptiToolSettings.RemoveTemporaryDotNETFiles Then
				ScanProgramMenus()
			End If
			If OptimizeTool.OptiToolSettings.RemoveUnusedOgg Then
				ScanProgramFiles()
			End If
		End Sub

		''' <summary>
		''' Checks each top-level folder under Program Files except three names, which are compared
		''' lowercased. A folder is reported when its whole tree holds no files, so a folder
		''' containing only empty subfolders counts as empty.
		''' </summary>
		Private Sub ScanProgramFiles()
			Dim commonAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
			Try
				Dim progDir As String
				For Each progDir In Directory.GetDirectories(commonAppData)
					Try
						If ((Path.GetFileName(progDir).ToLower <> ResourceText.Folder_Common_Files) AndAlso ((Path.GetFileName(progDir).ToLower <> ResourceText.Folder_Internet_Explorer) AndAlso (Path.GetFileName(progDir).ToLower <> ResourceText.Folder_Microsoft_Frameworks))) Then
							Me.GetTipLabel().Text = progDir
							Me.CheckRunning()
							Me.CheckFolderEmpty(progDir)
							If Me.folderIsEmpty Then
								Me.AddItem(False, progDir, ResourceText.Default_0, ResourceText.Restore_EmptyProgramFilesFolder)
							End If
						End If
					Catch exception1 As ScanAbortException
						Throw
					Catch exception2 As Exception
						ErrorReporter.Report(exception2)
					End Try
				Next
			Catch exception3 As ScanAbortException
				Throw
			Catch exception4 As Exception
				ErrorReporter.Report(exception4)
			End Try
		End Sub
	End Class
End Namespace
