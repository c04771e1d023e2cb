Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tools.Tests")>

' The parts of the registry and junk-file scanners that nothing in the repository holds:
' the found-item classes whose Delete() does the removal, the scanner contracts, the path checks
' and the exclusion list.

''' <summary>More logging members of the error reporter.</summary>
Partial Public Class ErrorReporter
    Public Shared Sub LogError(ByVal ex As Exception)
        ErrorLogger.Log(ex)
    End Sub

    Public Shared Sub Report(ByVal ex As Exception)
        ErrorLogger.Log(ex)
    End Sub

    Public Shared Sub LogException(ByVal ex As Exception)
        ErrorLogger.Log(ex)
    End Sub

    Public Shared Sub ShowMessage(ByVal caption As String, ByVal text As String)
        ErrorLogger.ShowMessage(text, caption)
    End Sub
End Class

''' <summary>The scanners registered while their thread runs.</summary>
Public Module WorkerRegistry
    Private ReadOnly _running As New List(Of IStopper)

    Public Sub Register(ByVal worker As IStopper)
        SyncLock _running
            _running.Add(worker)
        End SyncLock
    End Sub

    Public Sub Unregister(ByVal worker As IStopper)
        SyncLock _running
            _running.Remove(worker)
        End SyncLock
    End Sub
End Module

''' <summary>A finding that a scan page lists: checked findings are deleted by the remover.</summary>
Public Interface ICheckItemArgs
    Inherits ListViews.ICheckableItem
End Interface

Namespace ListViews
    ''' <summary>A finding that can be checked and deleted.</summary>
    Public Interface ICheckableItem
        Property IsChecked() As Boolean
        Sub Delete()
        ' The finding's own menu, to which the file list adds its check entries.
        ReadOnly Property ContextMenu() As ContextMenu
    End Interface
End Namespace

Namespace m
    ''' <summary>The ignore list: root and key pairs the user asked not to see (kept by PairListStore).</summary>
    Public Module DuplicateFilter
        Public Function IsExcluded(ByVal root As String, ByVal key As String) As Boolean
            PairListStore.Load()
            Return PairListStore.ContainsPair(root, key)
        End Function
    End Module
End Namespace

Namespace Removal
    ''' <summary>Raised by CheckRunning to end a stopped scan.</summary>
    Public Class ScanAbortException
        Inherits ScanCancelledException
    End Class

    ''' <summary>The same abort under the name RegistryScanner2 catches.</summary>
    Public Class ScanCancelledException
        Inherits Exception
    End Class

    ''' <summary>The path check under the name RegistryScanner2 uses.</summary>
    Public Module PathValidator
        Public Function IsInvalidPath(ByVal text As String) As Boolean
            Return FileHelper.Ur(text)
        End Function
    End Module

    ''' <summary>A scanner that runs on its own thread.</summary>
    Public Interface ICheckItemSource(Of T As EventArgs)
        Sub StartScanning()
        Sub StopScanning()
        ReadOnly Property IsRunning() As Boolean
        Function GetThread() As Thread
    End Interface

    ''' <summary>
    ''' A registry finding. The root is the hive's name (as RegistryKey.Name gives it); Delete removes
    ''' the named value, or the whole key when no value is named.
    ''' </summary>
    Public Class RegistryItemFoundEventArgs
        Inherits EventArgs
        Implements ICheckItemArgs

        Public ReadOnly RootName, KeyPath, ValueName, Data, Description, Flag As String
        Public Property IsRemove As Boolean

        Public Sub New(ByVal rootName As String, ByVal keyPath As String, ByVal valueName As String, ByVal data As String, ByVal description As String, Optional ByVal flag As String = Nothing)
            Me.RootName = rootName
            Me.KeyPath = keyPath
            Me.ValueName = valueName
            Me.Data = data
            Me.Description = description
            Me.Flag = flag
        End Sub

        Public ReadOnly Property ContextMenu() As New ContextMenu() Implements ListViews.ICheckableItem.ContextMenu

        Public Property IsChecked() As Boolean Implements ListViews.ICheckableItem.IsChecked
            Get
                Return IsRemove
            End Get
            Set(ByVal value As Boolean)
                IsRemove = value
            End Set
        End Property

        Public Sub Delete() Implements ListViews.ICheckableItem.Delete
            Dim hive As RegistryKey = Nothing
            For Each root As RegistryKey In New RegistryKey() {Registry.ClassesRoot, Registry.CurrentUser, Registry.LocalMachine, Registry.Users}
                If String.Equals(root.Name, RootName, StringComparison.OrdinalIgnoreCase) Then hive = root
            Next
            If hive Is Nothing Then Exit Sub
            If String.IsNullOrEmpty(ValueName) Then
                hive.DeleteSubKeyTree(KeyPath, False)
            Else
                Using key As RegistryKey = hive.OpenSubKey(KeyPath, True)
                    If key IsNot Nothing Then key.DeleteValue(ValueName, False)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Path and file checks of the scanners.</summary>
    Public Module FileHelper
        ''' <summary>
        ''' True when the text names a file or folder (an absolute path, quotes and environment
        ''' variables allowed) that does not exist.
        ''' </summary>
        Public Function Ur(ByVal text As String) As Boolean
            If String.IsNullOrEmpty(text) Then Return False
            Dim path As String = Environment.ExpandEnvironmentVariables(text.Trim().Trim(""""c))
            If path.IndexOfAny(IO.Path.GetInvalidPathChars()) >= 0 Then Return False
            Dim isDrivePath As Boolean = path.Length > 2 AndAlso Char.IsLetter(path(0)) AndAlso path(1) = ":"c AndAlso path(2) = "\"c
            If Not isDrivePath AndAlso Not IO.Path.IsPathRooted(path) Then Return False
            Return Not File.Exists(path) AndAlso Not Directory.Exists(path)
        End Function

        ''' <summary>The same check under the name the rule scanners use.</summary>
        Public Function ContainsGuid(ByVal text As String) As Boolean
            Return Ur(text)
        End Function

        Public Function IsMissingFile(ByVal text As String) As Boolean
            Return Ur(text)
        End Function

        Public Function GetFileSize(ByVal path As String) As String
            Return New FileInfo(path).Length.ToString()
        End Function

        Public Function GetFolderSize(ByVal path As String) As String
            Dim size As Long = 0
            For Each name As String In Directory.GetFiles(path, "*", SearchOption.AllDirectories)
                size += New FileInfo(name).Length
            Next
            Return size.ToString()
        End Function

        Public Function GetFileDate(ByVal path As String) As String
            Return File.GetLastWriteTime(path).ToString()
        End Function

        ''' <summary>A program file (one that may be run).</summary>
        Public Function JeToExe(ByVal path As String) As Boolean
            Return HasExtension(path, ".exe", ".com", ".bat", ".cmd")
        End Function

        ''' <summary>A program that an installer left in a temp folder.</summary>
        Public Function MaBytProgramoveDoTemp(ByVal path As String) As Boolean
            Return HasExtension(path, ".exe", ".dll", ".com")
        End Function

        ''' <summary>An installer package.</summary>
        Public Function MaBytProgramoveDoInstall(ByVal path As String) As Boolean
            Return HasExtension(path, ".msi", ".msp", ".cab")
        End Function

        ''' <summary>An entry the system keeps aside (system attribute): never junk.</summary>
        Public Function JeToOdlozeny(ByVal path As String) As Boolean
            Return (File.GetAttributes(path) And FileAttributes.System) = FileAttributes.System
        End Function

        Private Function HasExtension(ByVal path As String, ByVal ParamArray extensions As String()) As Boolean
            Return Array.IndexOf(extensions, IO.Path.GetExtension(path).ToLowerInvariant()) >= 0
        End Function
    End Module
End Namespace

Namespace ListViews
    ''' <summary>The half of the scanner base that its scanners fill in.</summary>
    Partial Public MustInherit Class ScannerBase(Of T As EventArgs)
        ''' <summary>Whether the scan may be cancelled (the remover clears it).</summary>
        Protected ay As Boolean = True

        ''' <summary>The scan itself, run on the scanner's thread.</summary>
        Protected MustOverride Sub StartScan()
    End Class
End Namespace

Namespace Scanning
    ''' <summary>
    ''' The rules' scan state: the key, name and value being looked at, under the names each rule
    ''' uses, and the flag that marks findings for removal, also under several names.
    ''' </summary>
    Partial Public MustInherit Class RegistryRuleBase
        Protected CurrentKey, CurrentSubKey, bb As RegistryKey
        Protected CurrentName, CurrentValue, CurrentItem, bc As String
        Protected AllKeysEmpty As Boolean = True

        Protected Property y0y() As Boolean
            Get
                Return markForRemoval
            End Get
            Set(ByVal value As Boolean)
                markForRemoval = value
            End Set
        End Property

        Protected Property ClearAllLink() As Boolean
            Get
                Return markForRemoval
            End Get
            Set(ByVal value As Boolean)
                markForRemoval = value
            End Set
        End Property

        Protected Property CheckObligatory() As Boolean
            Get
                Return markForRemoval
            End Get
            Set(ByVal value As Boolean)
                markForRemoval = value
            End Set
        End Property

        Protected Property _m_Validatable() As Boolean
            Get
                Return markForRemoval
            End Get
            Set(ByVal value As Boolean)
                markForRemoval = value
            End Set
        End Property
    End Class
End Namespace

''' <summary>A shortcut (.lnk) file; its target as the junk-file scanner reads it.</summary>
Public Class ShortcutFile
    Inherits ItemFile

    Public Sub New(ByVal path As String)
        MyBase.New(path)
    End Sub

    Public ReadOnly Property TargetPath() As String
        Get
            Return GetTargetPath()
        End Get
    End Property
End Class

''' <summary>A junk file or folder that the junk-file scan found; Delete removes it.</summary>
Public Class TrashElementUIComponent
    Inherits EventArgs
    Implements ICheckItemArgs

    Public ReadOnly IsFile As Boolean
    Public ReadOnly Path, SizeText, Type, FileDate As String
    Public ReadOnly Size As Long
    Private _checked As Boolean = True

    Public Sub New(ByVal isFile As Boolean, ByVal path As String, ByVal sizeText As String, ByVal size As Long, ByVal type As String, ByVal fileDate As String)
        Me.IsFile = isFile
        Me.Path = path
        Me.SizeText = sizeText
        Me.Size = size
        Me.Type = type
        Me.FileDate = fileDate
    End Sub

    Public ReadOnly Property ContextMenu() As New ContextMenu() Implements ListViews.ICheckableItem.ContextMenu

    Public Property IsChecked() As Boolean Implements ListViews.ICheckableItem.IsChecked
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            _checked = value
        End Set
    End Property

    Public Sub Delete() Implements ListViews.ICheckableItem.Delete
        If IsFile Then
            If File.Exists(Path) Then File.Delete(Path)
        ElseIf Directory.Exists(Path) Then
            Directory.Delete(Path, True)
        End If
    End Sub
End Class

Namespace Dialogs
    ''' <summary>Folders and files the junk-file scan always looks at, as (path, type label) pairs.</summary>
    Public Module PathList
        Public Function GetHardScanItems() As String()
            Return New String() {Path.GetTempPath(), String.Empty}
        End Function

        Public Function GetHardScanTrash() As String()
            Return New String() {}
        End Function
    End Module
End Namespace

Namespace OptimizeTool
    ''' <summary>The junk-file scan's switches and name masks (Like patterns).</summary>
    Public Class OptiToolSettings
        Public Shared HardScan As Boolean
        Public Shared RemoveBrokenShortcuts As Boolean = True
        Public Shared RemoveEmptyDirectories As Boolean = True
        Public Shared RemoveEmptyFiles As Boolean = True
        Public Shared RemoveOtherTemps As Boolean = True
        Public Shared RemoveProgramsFromTempDir As Boolean = True
        Public Shared RemoveTempFolders As Boolean = True
        Public Shared RemoveTemporaryDotNETFiles As Boolean = True
        Public Shared RemoveUnusedOgg As Boolean = True
        Public Shared SelectFilesAndFolders As Boolean = True
        Public Shared Names As New List(Of String)
        Public Shared HardScanExceptions As New List(Of String)
    End Class
End Namespace
