' Finds drive letters that are mapped onto another path and rewrites paths through that mapping.
' GetDrives passes each logical drive root to ResolvePath. ResolvePath asks the Windows
' QueryDosDevice function for the drive's target and rewrites the path only when that target
' starts with the \??\ prefix.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO

Public Module PathTools
    <DllImport("kernel32.dll", EntryPoint:="QueryDosDevice")> _
    Private Function QueryDosDevice(ByVal lpDeviceName As String, ByVal lpTargetPath As StringBuilder, ByVal ucchMax As Integer) As UInt32
    End Function

    Public Function GetDrives() As TreeNode()
        Dim drivesList As New List(Of TreeNode)
        For Each drive As String In System.Environment.GetLogicalDrives()
            Dim driveNoLast As String = drive
            Dim tempPath As String = ResolvePath(driveNoLast)
            ' A root is kept only when it resolved to a different path, so drives backed by a
            ' plain device are skipped.
            If tempPath <> driveNoLast Then
                drivesList.Add(New TreeNode(driveNoLast(0), tempPath))
            End If
        Next
        Return drivesList.ToArray()
    End Function

    ''' <summary>
    ''' Retrieves the target path for specific drive.
    ''' </summary>
    ''' <param name="sourcePath">Path to convert.</param>
    ''' <returns>Resolved path.</returns>
    Public Function ResolvePath(ByVal sourcePath As String) As String
        If sourcePath Is Nothing Then Throw New ArgumentNullException("path")

        If Directory.Exists(sourcePath) Then
            sourcePath = New DirectoryInfo(sourcePath).FullName
        ElseIf File.Exists(sourcePath) Then
            sourcePath = New FileInfo(sourcePath).FullName
        End If

        ' DriveInfo.DriveType doesn't return DriveType.Network for mapped drives (it returns DriveType.Fixed)
        ' but we can use QueryDosDevice to check for network drives
        Dim drive As String = Path.GetPathRoot(sourcePath).Replace("\", String.Empty)
        Dim target As New StringBuilder(1024)
        ' The return value is ignored, so if the call fails the buffer stays empty and the path is
        ' returned unchanged.
        QueryDosDevice(drive, target, 1024)

        If target.ToString().Contains("\??\") = False Then
            Return sourcePath
        End If

        ' This drops the four-character prefix. For example, a target of \??\D:\Work joined with
        ' E:\x minus its drive letter gives D:\Work\x.
        Dim driveMapping As String = target.ToString(4, target.Length - 4)
        sourcePath = driveMapping + sourcePath.Substring(2)

        Return sourcePath
    End Function

End Module
