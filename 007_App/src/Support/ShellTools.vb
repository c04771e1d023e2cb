Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

''' <summary>Icons of files: the associated icon, or the icon at an index in a file.</summary>
Public Class IconHelper

    Public Enum IconSize
        Small
        Large
    End Enum

    <DllImport("shell32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function ExtractIconEx(ByVal file As String, ByVal index As Integer, ByRef large As IntPtr, ByRef small As IntPtr, ByVal count As Integer) As Integer
    End Function

    ''' <summary>The icon at an index in an .exe, .dll or .ico file; Nothing where it can't be read.</summary>
    Public Shared Function ExtractIcon(ByVal file As String, ByVal index As Integer) As Icon
        Try
            Dim large, small As IntPtr
            If ExtractIconEx(file, index, large, small, 1) > 0 AndAlso large <> IntPtr.Zero Then Return Icon.FromHandle(large)
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>The icon that the shell shows for a file (the path may end in ",index").</summary>
    Public Shared Function GetIcon(ByVal path As String, ByVal size As IconSize, ByVal fallback As String) As Icon
        Try
            Dim file As String = path.Split(","c)(0).Trim(""""c)
            If Not IO.File.Exists(file) Then file = fallback
            If Not IO.File.Exists(file) Then Return Nothing
            Dim icon As Icon = Icon.ExtractAssociatedIcon(file)
            Return If(size = IconSize.Small, New Icon(icon, 16, 16), icon)
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return Nothing
        End Try
    End Function

    Public Shared Function a(ByVal path As String, ByVal size As IconSize, ByVal fallback As String) As Icon
        Return GetIcon(path, size, fallback)
    End Function

End Class

''' <summary>A shortcut (.lnk) read through the Windows Script Host; blank where that is not available.</summary>
Public Class ItemFile

    Private _link As Object
    Private ReadOnly _path As String

    Public Sub New(ByVal path As String)
        _path = path
        Try
            If IO.File.Exists(path) Then _link = CreateObject("WScript.Shell").CreateShortcut(path)
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Public Function GetWorkingDirectory() As String
        Return If(_link Is Nothing, "", CStr(_link.WorkingDirectory))
    End Function

    Public Function GetTargetPath() As String
        Return If(_link Is Nothing, "", CStr(_link.TargetPath))
    End Function

    Public Function GetIconLocation() As String
        If _link Is Nothing Then Return ""
        Dim location As String = CStr(_link.IconLocation)
        Return If(location.StartsWith(","), "", location)
    End Function

    Public Function b() As String
        Return GetTargetPath()
    End Function

    ''' <summary>Sets the target of the shortcut (a new one where the file does not exist yet).</summary>
    Public Sub a(ByVal target As String)
        If _link Is Nothing Then _link = CreateObject("WScript.Shell").CreateShortcut(_path)
        _link.TargetPath = target
    End Sub

    ''' <summary>Writes the shortcut file.</summary>
    Public Sub d()
        If _link IsNot Nothing Then _link.Save()
    End Sub

End Class

Public Module SelectionRemover

    Public Sub a(ByVal list As ListView)
        For Each item As ListViewItem In list.SelectedItems
            item.Remove()
        Next
    End Sub

End Module

Public Module ShellLauncher

    Public Sub a(ByVal path As String, ByVal arguments As String)
        Process.Start(path, arguments)
    End Sub

End Module

''' <summary>Deletes a file or folder into the recycle bin; gives the number of entries removed.</summary>
Public Module FileNameResolver

    Public Function a(ByVal path As String, ByVal recycle As Boolean) As Integer
        Dim mode As RecycleOption = If(recycle, RecycleOption.SendToRecycleBin, RecycleOption.DeletePermanently)
        If Directory.Exists(path) Then
            FileSystem.DeleteDirectory(path, UIOption.OnlyErrorDialogs, mode)
        ElseIf IO.File.Exists(path) Then
            FileSystem.DeleteFile(path, UIOption.OnlyErrorDialogs, mode)
        Else
            Return 0
        End If
        Return 1
    End Function

End Module

''' <summary>Deletes a folder and all it holds.</summary>
Public Module HistoryLog

    Public Sub a(ByVal path As String)
        Directory.Delete(path, True)
    End Sub

End Module

''' <summary>Whether the leftover scan deletes into the recycle bin (a setting).</summary>
Public Class t

    Public Shared Function b() As Boolean
        Return SettingsStore.b(Decode("", 5))
    End Function

End Class

Public Module SystemInfo

    ''' <summary>The processor architecture of the system (x86, AMD64, …).</summary>
    Public Function GetArchitecture() As String
        Return If(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE"), If(Environment.Is64BitOperatingSystem, "AMD64", "x86"))
    End Function

End Module
