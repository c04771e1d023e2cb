' Describes a drive by its root name, label, total size and file-system format, and keeps one
' shared list of ready fixed and removable drives built from System.IO.DriveInfo. GetDrives fills
' that list on its first successful call, holding a lock on the type while it does so, and then
' returns an array copy of it to every caller. If building the list throws, the error is logged
' and an empty array is returned. FreeSpace asks the disk for a new figure on each read, while
' SizeText formats the stored total through the module's FormatGigabytes.
Imports System.Collections.Generic

Public Class DriveEntry
    Private driveName As String
    Private volumeLabel As String
    Private ReadOnly totalBytes As Long
    Private ReadOnly fileSystemName As String

    ''' <summary>
    ''' Filled only while it is Nothing, so drives attached after the first fill never appear in
    ''' later results.
    ''' </summary>
    Private Shared cachedDrives As List(Of DriveEntry)

    Public Sub New(ByVal rootName As String, ByVal label As String, ByVal size As Long, ByVal fileSystem As String)
        driveName = rootName
        volumeLabel = label
        totalBytes = size
        fileSystemName = fileSystem

    End Sub

    Public ReadOnly Property Name() As String
        Get
            Dim key As Integer = 0
            ' A set drive name is returned as is; only a Nothing name falls through to the decoded
            ' fallback.
            If Not driveName Is Nothing Then
                Return driveName
            End If

            Return Decode("", key)
        End Get
    End Property

    Public ReadOnly Property SizeText() As String
        Get
            Return FormatGigabytes(totalBytes)
        End Get
    End Property

    Public ReadOnly Property TotalSize() As Long
        Get
            Return totalBytes
        End Get
    End Property

    Public ReadOnly Property DriveFormat() As String
        Get
            Return fileSystemName
        End Get
    End Property

    Public ReadOnly Property FreeSpace() As Double
        Get
            Dim freeBytesAvailable As Long
            Dim totalNumberOfBytes As Long
            Dim totalNumberOfFreeBytes As Long
            ' Returns the disk's total free bytes, not the caller's available bytes, widened to
            ' Double; when the call reports failure the result is 0.0.
            If DiskFreeSpace.GetDiskFreeSpaceEx(Name, freeBytesAvailable, totalNumberOfBytes, totalNumberOfFreeBytes) Then
                Return totalNumberOfFreeBytes
            End If
            Return 0.0
        End Get
    End Property

    Public Shared Function GetDrives() As DriveEntry()
        Dim drives As System.IO.DriveInfo()
        Dim result As DriveEntry()
        Dim key As Integer = 10
        Try
            ' The Nothing check sits inside the lock, so concurrent first callers build the list
            ' only once.
            SyncLock GetType(DriveEntry)
                If cachedDrives Is Nothing Then
                    drives = System.IO.DriveInfo.GetDrives()
                    cachedDrives = New List(Of DriveEntry)

                    Dim drive As System.IO.DriveInfo
                    For Each drive In drives
                        ' Drives that are not ready are skipped, because reading their TotalSize
                        ' or DriveFormat would throw. Every drive type other than Fixed or
                        ' Removable is skipped too.
                        If Not drive.IsReady OrElse (drive.DriveType <> System.IO.DriveType.Fixed AndAlso drive.DriveType <> System.IO.DriveType.Removable) Then Continue For

                        cachedDrives.Add(New DriveEntry(drive.Name, Decode("", key), drive.TotalSize, drive.DriveFormat))
                    Next
                End If
            End SyncLock
            ' ToArray gives each caller a new array, so changing it leaves the shared list
            ' untouched, though the DriveEntry objects themselves are shared.
            result = cachedDrives.ToArray()
        Catch ex As Exception
            ErrorLogger.a(ex)
            result = New DriveEntry() {}
        End Try
        Return result
    End Function

    Public Overrides Function ToString() As String
        Dim key As Integer = 1
        ' Reads the fields directly, so Name's fallback does not apply when driveName is Nothing.
        Return String.Format(Decode("PoiinAM=", key), driveName, volumeLabel)
    End Function

End Class
