' Shared helpers for the registry and the file system. One group works on HKLM: it deletes a key
' tree or checks whether a key exists. Two Boolean properties keep their values under HKCU and
' hide registry errors behind a False default. The rest sum folder sizes, split a string into
' separated parts, and close the root keys. No state is shared except the _appFolder path.
Imports Microsoft.Win32

Friend Module RegistryHelper
    Public _appFolder As String = Application.StartupPath & [Module].Decode("", 11)

    Public Sub CloseRootKeys()
        Registry.ClassesRoot.Close()
        Registry.LocalMachine.Close()
        Registry.CurrentUser.Close()
    End Sub 'CloseRootKeys

    ''' <summary>
    ''' Adds the lengths of this folder's files, then recurses into each subfolder, so an empty tree
    ''' gives 0. An access error in any folder is not caught and ends the whole sum.
    ''' </summary>
    Public Function GetFolderSize(ByVal dir As System.IO.DirectoryInfo) As Long
        Dim size As Long = 0
        Dim flist() As System.IO.FileInfo = dir.GetFiles()
        Dim file As System.IO.FileInfo

        For Each file In flist
            size = size + file.Length
            ' Sleep(0) gives up the rest of the time slice to other ready threads between items.
            Threading.Thread.Sleep(0)
        Next file

        Dim dlist() As System.IO.DirectoryInfo = dir.GetDirectories()
        Dim d As System.IO.DirectoryInfo

        For Each d In dlist
            size += GetFolderSize(d)
            Threading.Thread.Sleep(0)
        Next d

        Return size
    End Function 'GetFolderSize

    Public Function FormatDateKey(ByVal str As String) As String
        If str = "" Then
            Return ""
        End If

        ' Needs at least eight characters, or Substring throws. For example, "ABCDEFGH" becomes
        ' "ABCD", separator, "EF", separator, "GH".
        Dim res As String = str.Substring(0, 4) & [Module].Decode("", 15) & str.Substring(4, 2) & [Module].Decode("", 15) & str.Substring(6, 2)
        Return res
    End Function 'FormatDateKey

    ''' <summary>
    ''' A missing key, denied access or any other exception gives False instead of reaching the
    ''' caller.
    ''' </summary>
    Public Function DeleteMachineKeyTree(ByVal regKey As String) As Boolean
        Try
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(regKey)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function 'DeleteMachineKeyTree

    Public Function MachineKeyExists(ByVal regKey As String) As Boolean
        ' OpenSubKey returns Nothing for an absent key. Access errors are not caught here.
        If Microsoft.Win32.Registry.LocalMachine.OpenSubKey(regKey) IsNot Nothing Then
            Return True
        Else
            Return False
        End If
    End Function 'MachineKeyExists

    Public Property AutoStartEnabled() As Boolean
        Set(ByVal value As Boolean)
            Try
                ' CreateSubKey opens the key or creates it. SetValue stores the Boolean as its
                ' string text, and any failure is silently ignored.
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey([Module].Decode("", 17)).SetValue([Module].Decode("", 17), value)
            Catch ex As Exception

            End Try
        End Set
        Get
            Dim res As Boolean = False

            Try
                ' A missing key makes OpenSubKey return Nothing, and the NullReferenceException is
                ' caught, leaving False. CBool turns the stored "True"/"False" text back into a
                ' Boolean.
                res = CBool(Microsoft.Win32.Registry.CurrentUser.OpenSubKey([Module].Decode("", 19)).GetValue([Module].Decode("", 19), False))
            Catch ex As Exception

            End Try

            Return res
        End Get
    End Property

    Public Property ShowNotifications() As Boolean
        Set(ByVal value As Boolean)
            Try
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey([Module].Decode("", 1)).SetValue([Module].Decode("", 1), value)
            Catch ex As Exception

            End Try
        End Set
        Get
            Dim res As Boolean = False

            Try
                ' Same pattern as AutoStartEnabled: a missing key or value reads as False.
                res = CBool(Microsoft.Win32.Registry.CurrentUser.OpenSubKey([Module].Decode("", 13)).GetValue([Module].Decode("", 13), False))
            Catch ex As Exception

            End Try

            Return res
        End Get
    End Property
End Module
