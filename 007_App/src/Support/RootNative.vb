''' <summary>Free space of a drive (the values GetDiskFreeSpaceEx gives), read through DriveInfo.</summary>
Public Class DiskFreeSpace

    Public Shared Function GetDiskFreeSpaceEx(ByVal drive As String, ByRef freeBytesAvailable As Long, ByRef totalBytes As Long, ByRef totalFreeBytes As Long) As Boolean
        Try
            Dim info As New IO.DriveInfo(drive)
            freeBytesAvailable = info.AvailableFreeSpace
            totalBytes = info.TotalSize
            totalFreeBytes = info.TotalFreeSpace
            Return True
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return False
        End Try
    End Function

End Class
