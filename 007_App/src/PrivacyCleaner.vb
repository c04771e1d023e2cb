' Searches the file system and the registry for items that match a search name, an alternate name,
' a key name and an install location, and lists each hit as a checked row in the owner form's item
' list. The shared Owner must be set before any instance is built, because field initializers read
' its graphics surface and width. CleanFileSystem and CleanRegistry drive the scan methods. Each
' scan shows a shortened path in the owner's status label, pumps messages with DoEvents, and
' passes matches to AddItem. DeleteRegistryTree separately removes a key given by its full path,
' starting with the hive name.
#Region " Imports "

Imports Microsoft.Win32
Imports System.IO
#End Region

Public Class PrivacyCleaner


#Region " Private declarations "
    ''' <summary>
    ''' Shared by every instance, and must be assigned before New runs, since the canvas and
    ''' labelWidth initializers dereference it.
    ''' </summary>
    Public Shared Owner As ScanForm
    ''' <summary>
    ''' Shortens a path in place so it fits dx pixels in the font of hDC; only CompactPath calls it.
    ''' </summary>
    Private Declare Auto Function PathCompactPath Lib "shlwapi.dll" (ByVal hDC As IntPtr, ByVal lpswPath As String, ByVal dx As Integer) As Boolean

    ''' <summary>
    ''' Created once per instance from the owner form and used only to give CompactPath a device
    ''' context for measuring text.
    ''' </summary>
    Private canvas As Graphics = Owner.CreateGraphics()
    Private altName As String = String.Empty
    Private locationPath As String = String.Empty
    Private searchName As String = String.Empty
    Private keyName As String = String.Empty
    ''' <summary>
    ''' Pixel limit for status text, taken from the owner's width at construction; later resizes of
    ''' the owner are not seen.
    ''' </summary>
    Private labelWidth As Int16 = Owner.Width
#End Region

#Region " Constructor "
    ''' <summary>
    ''' A location ending in a backslash is trimmed: "C:\App\" goes through GetDirectoryName and
    ''' becomes "C:\App", while "C:\App" is kept as is. An empty location leaves locationPath empty,
    ''' so ScanRegistry skips location matching and CleanFileSystem's Directory.Exists check fails.
    ''' </summary>
    Sub New(ByVal searchText As String, ByVal altText As String, ByVal keyText As String, ByVal location As String)
        searchName = searchText
        altName = altText
        keyName = keyText

        If location = String.Empty Then
        ElseIf location.Substring(location.Length - 1) = "\" Then
            locationPath = Path.GetDirectoryName(location)
        Else
            locationPath = location
        End If

    End Sub
#End Region

#Region " Add location item to ListView "
    ''' <summary>
    ''' Builds a three-column row (path, name, type label), picks an image per type, then adds the
    ''' row checked and scrolls it into view.
    ''' </summary>
    Private Sub AddItem(ByVal itemPath As String, ByVal itemName As String, ByVal itemType As String)
        Dim parts(2) As String
        Dim item As ListViewItem = Nothing
        parts(0) = itemPath
        parts(1) = itemName
        Select Case itemType
            Case "Files"
                parts(2) = "File"
                item = New ListViewItem(parts)
                item.ImageIndex = 0
            Case "Value"
                parts(2) = "Value"
                item = New ListViewItem(parts)
                If Not Owner.IconList Is Nothing Then
                    ' A "Value" row gets a newly appended icon, and the row's ImageIndex then
                    ' points at the last image in the list.
                    Owner.IconList.Images.Add(IconHelper.a(parts(0), IconHelper.IconSize.Large, ""))
                End If
                item.ImageIndex = Owner.IconList.Images.Count - 1
            Case "Key"
                parts(2) = "Key"
                item = New ListViewItem(parts)
                item.ImageIndex = 1
            Case "Folders"
                parts(2) = "Folder"
                item = New ListViewItem(parts)
                item.ImageIndex = 3
            Case ""
                parts(2) = ""
                item = New ListViewItem(parts)
                item.ImageIndex = 2
        End Select
        ' Items.Add returns the added item, so Checked is set on the row that is now in the list.
        Owner.ItemList.Items.Add(item).Checked = True
        item.EnsureVisible()

    End Sub
#End Region

    ''' <summary>
    ''' Returns the original text if the API call fails. Otherwise the text is cut at its first null
    ''' character: a null at 1-based position 20 gives iFirstNull 19, so 19 characters are kept.
    ''' With no null, InStr gives 0, iFirstNull is -1, and the whole string is returned.
    ''' </summary>
    Private Function CompactPath(ByVal fullPath As String, ByVal surface As Graphics, ByVal maxWidth As Integer) As String
        Dim sOutStr As String = fullPath
        Dim hDeviceContext As IntPtr = surface.GetHdc()
        Dim bReturn As Boolean = PathCompactPath(hDeviceContext, fullPath, maxWidth)
        ' The Graphics object is locked while its HDC is held, so the handle is released right
        ' after the call.
        surface.ReleaseHdc(hDeviceContext)
        Dim sRetStr As String
        If bReturn Then
            Dim iFirstNull As Integer = InStr(fullPath, vbNullChar) - 1
            If iFirstNull <= 0 Then
                sRetStr = fullPath
            Else
                sRetStr = Left(fullPath, iFirstNull)
            End If
        Else
            sRetStr = sOutStr
        End If
        Return sRetStr
    End Function

    ''' <summary>
    ''' For "HKEY_CURRENT_USER\Software\Foo\Bar", rootName is HKEY_CURRENT_USER and subPath is
    ''' rebuilt as "Software\Foo\Bar". The path needs at least one backslash, and only the three
    ''' hives below are recognised. The function returns True if the key is already gone or was
    ''' deleted, and False after showing the error.
    ''' </summary>
    Public Function DeleteRegistryTree(ByVal keyPath As String) As Boolean
        Dim regNode As RegistryKey = Nothing
        Dim key() As String = keyPath.Split("\"c)
        Dim rootName As String = keyPath.Split("\"c)(0)
        Dim subPath As String = key(1)
        Dim deleted As Boolean

        If key.Length > 2 Then
            For i As Byte = CType(2, Byte) To CType(key.Length - 1, Byte)
                ' Chr(92) is the backslash, so the segments rejoin with their original separators.
                subPath &= Chr(92) & key(i)
            Next i
        End If

        Select Case rootName
            Case Registry.ClassesRoot.Name
                regNode = Registry.ClassesRoot
            Case Registry.CurrentUser.Name
                regNode = Registry.CurrentUser
            Case Registry.LocalMachine.Name
                regNode = Registry.LocalMachine
        End Select

        If regNode.OpenSubKey(subPath) Is Nothing Then
            Return True
        End If

        Try
            regNode.DeleteSubKeyTree(subPath)
            deleted = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            deleted = False
        End Try

        Return deleted
    End Function

    ''' <summary>
    ''' Looks only at files directly in the folder, not in subfolders. Names without extension are
    ''' compared case-sensitively: equal, or either one contained in the other. Any error ends the
    ''' scan of this folder silently.
    ''' </summary>
    Private Sub ScanFolderFiles(ByVal folder As String)
        Dim file As String
        Dim fileName As String
        Dim files() As String

        Try
            Owner.StatusLabel.Text = CompactPath(folder, canvas, labelWidth)
            System.Windows.Forms.Application.DoEvents()

            If Directory.Exists(folder) Then
                files = Directory.GetFiles(folder, "")
                For i As Integer = 0 To files.Length - 1
                    file = files(i)
                    fileName = Path.GetFileNameWithoutExtension(file)
                    If Not searchName.ToLower.Contains("") AndAlso (fileName = searchName OrElse fileName.Contains(searchName) OrElse searchName.Contains(fileName)) Then
                        AddItem(file, "", "")
                    End If
                Next i
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Adds every file, then a row for the folder itself, then recurses into each subdirectory. A
    ''' failure in a child is caught inside that child's own call, so the parent carries on with its
    ''' next subdirectory.
    ''' </summary>
    Private Sub ScanFolder(ByVal folder As String)
        Dim file As String
        Dim files() As String

        Owner.StatusLabel.Text = CompactPath(folder, canvas, labelWidth)
        System.Windows.Forms.Application.DoEvents()

        Try
            files = Directory.GetFiles(folder)
            For i As Integer = 0 To files.Length - 1
                file = files(i)
                AddItem(file, "", "")
            Next i

            AddItem(folder, "", "Folders")

            Dim subdirs() As String = Directory.GetDirectories(folder)
            Dim subdir As String

            For ii As Integer = 0 To subdirs.Length - 1
                subdir = subdirs(ii)
                ScanFolder(subdir)
            Next ii
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens keyPath under root, or uses root itself when keyPath is empty. Values are tested
    ''' unless skipValues is set, and then subkeys are walked. A subkey that matches keyName
    ''' (case-sensitive) or altName (case-insensitive) is listed and not searched further. Every
    ''' other subkey is searched recursively with a path relative to root.
    ''' </summary>
    Private Sub ScanRegistry(ByVal root As RegistryKey, ByVal keyPath As String, ByVal skipValues As Boolean)
        Dim regNode As RegistryKey
        Dim subPath As String

        If keyPath <> String.Empty Then
            regNode = root.OpenSubKey(keyPath)
        Else
            regNode = root
        End If

        If Not skipValues Then
            Owner.StatusLabel.Text = CompactPath(regNode.Name, canvas, labelWidth)
            System.Windows.Forms.Application.DoEvents()

            Try
                Dim valueNames() As String = regNode.GetValueNames()
                For Each valueName As String In valueNames
                    Try
                        ' A value that CStr cannot convert, such as a binary array, throws here;
                        ' the inner Try skips it and moves to the next value.
                        Dim value As String = CStr(regNode.GetValue(valueName, "")).ToLower
                        ' Tests run in a fixed order: altName, searchName, location, keyName. The
                        ' first hit ends the value loop, so values add at most one row per key.
                        If altName <> String.Empty AndAlso value = altName.ToLower Then
                            AddItem(regNode.Name, altName, "Value")
                            Exit For
                        ElseIf searchName <> String.Empty AndAlso value = searchName.ToLower Then
                            AddItem(regNode.Name, searchName, "Value")
                            Exit For
                        ElseIf locationPath <> String.Empty AndAlso InStr(value, locationPath.ToLower) <> 0 Then
                            AddItem(regNode.Name, locationPath, "")
                            Exit For
                        ElseIf value = keyName.ToLower Then
                            AddItem(regNode.Name, keyName, "")
                            Exit For
                        End If
                    Catch
                    End Try
                Next valueName
            Catch
            End Try
        End If

        Try
            Dim subKeyNames() As String = regNode.GetSubKeyNames()
            For Each subKeyName As String In subKeyNames
                Try
                    If subKeyName <> "" Then
                        If subKeyName = keyName OrElse (altName <> String.Empty AndAlso subKeyName.ToLower = altName.ToLower) Then
                            Owner.StatusLabel.Text = CompactPath(regNode.Name + "\" + subKeyName, canvas, labelWidth)
                            System.Windows.Forms.Application.DoEvents()

                            If subKeyName = keyName Then
                                AddItem(regNode.Name + "\" + subKeyName, keyName, "Value")
                            Else
                                AddItem(regNode.Name + "\" + subKeyName, altName, "")
                            End If
                        Else
                            subPath = String.Empty
                            If keyPath <> String.Empty Then
                                subPath = keyPath + "\" + subKeyName
                            Else
                                subPath = subKeyName
                            End If
                            Try
                                root.OpenSubKey(subPath)
                                ScanRegistry(root, subPath, skipValues)
                            Catch
                            End Try
                        End If
                    End If
                Catch
                End Try
            Next subKeyName
        Catch
            ' If subkeys cannot be listed, only this key's walk ends; the caller continues with
            ' its siblings.
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Lowercases searchName for good, which affects every later comparison that uses it. GetFiles
    ''' with AllDirectories sits outside the Try, so any exception from it goes to the caller. A
    ''' search name that contains "*" never matches.
    ''' </summary>
    Private Sub ScanFilesRecursive(ByVal folder As String)
        searchName = searchName.ToLower
        Dim files() As String = Directory.GetFiles(folder, "*.*", SearchOption.AllDirectories)
        Dim file As String
        Dim filename As String

        For i As Integer = 0 To files.Length - 1
            file = files(i)
            Owner.StatusLabel.Text = CompactPath(file, canvas, labelWidth)
            System.Windows.Forms.Application.DoEvents()

            Try
                filename = Path.GetFileNameWithoutExtension(file).ToLower
                If Not searchName.Contains("*") AndAlso (filename = searchName OrElse filename.Contains(searchName) OrElse searchName.Contains(filename)) Then
                    AddItem(file, "", "")
                End If
            Catch
            End Try
        Next i
    End Sub

    ''' <summary>
    ''' Runs a full scan of the install location, a recursive name scan of the Start Menu, top-level
    ''' name scans of the desktop and application-data folders, and then full scans of subfolders
    ''' that match keyName.
    ''' </summary>
    Public Sub CleanFileSystem()
        Dim subdirs() As String
        Dim subdir As String

        If Directory.Exists(locationPath) Then
            ScanFolder(locationPath)
        End If

        Dim startMenuPath As String = Environment.GetFolderPath(Environment.SpecialFolder.StartMenu).ToString
        Dim expandedPath As String = Environment.ExpandEnvironmentVariables("") + ""
        ScanFilesRecursive(startMenuPath)
        ScanFilesRecursive(expandedPath)

        Dim desktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        ' Every occurrence of the user name is removed, so for user X, "C:\Users\X\Desktop"
        ' becomes "C:\Users\\Desktop".
        Dim desktopPathAlt As String = desktopPath.Replace(Environment.UserName, "")
        Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + ""
        Dim appDataPathAlt As String = appDataPath.Replace(Environment.UserName, "")
        ScanFolderFiles(desktopPath)
        ScanFolderFiles(desktopPathAlt)
        ScanFolderFiles(appDataPath)
        ScanFolderFiles(appDataPathAlt)

        If keyName.StartsWith("") Then
            Dim paths() As String = New String() {}
            paths = New String() {Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "", (Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "").Replace(Environment.UserName, ""), Environment.ExpandEnvironmentVariables("") + ""}

            For i As Byte = 0 To CType(paths.Length - 1, Byte)
                Try
                    If Directory.Exists(paths(i)) Then
                        subdirs = Directory.GetDirectories(paths(i))
                        For ii As Integer = 0 To subdirs.Length - 1
                            subdir = subdirs(ii)
                            ' Compares against the whole lowered path, not only the folder name.
                            ' If the parent path contains keyName, every subfolder under it is
                            ' scanned.
                            If InStr(subdir.ToLower, keyName.ToLower) <> 0 Then
                                ScanFolder(subdir)
                            End If
                        Next ii
                    End If
                Catch
                End Try
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Scans values and subkeys in the three hives, then walks LocalMachine once more comparing
    ''' only subkey names. Rows found in both passes are added twice.
    ''' </summary>
    Public Sub CleanRegistry()
        ScanRegistry(Registry.ClassesRoot, String.Empty, False)
        ScanRegistry(Registry.CurrentUser, "", False)
        ScanRegistry(Registry.LocalMachine, "", False)
        ScanRegistry(Registry.LocalMachine, "", True)
    End Sub

End Class
