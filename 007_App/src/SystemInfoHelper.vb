' Builds and edits a process list shown in a DevExpress TreeList. PopulateWmiTree reads each WMI
' instance of the class named by its character codes, fills a ten-column row for it, resolves the
' executable path and icon, and nests the row under the node whose column 1 matches the instance's
' parent key. NormalizeExecutablePath, FindPathVariableEntry and PathExists work together to turn
' a raw command string into a file path. AppendToParentNode reports success through the module
' field lastAppendedName, which it shares across calls. SetProcessPriority and ShowImage act on
' one process or file selected elsewhere.
Imports System.IO
Imports System.Management
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList


''' -----------------------------------------------------------------------------
''' 
Friend Module SystemInfoHelper

#Region " Private Константы "

    Public ResultList As New ArrayList

#End Region

#Region " Private Переменные "

    ''' <summary>
    ''' Column-1 value of the most recent row placed under a parent by AppendToParentNode. It is
    ''' never reset, so it keeps that value across rows and across calls.
    ''' </summary>
    Private lastAppendedName As String

#End Region

#Region " Приватные функции / процедуры "

    ''' <summary>
    ''' Depth-first search of the tree for the node whose column 1 equals parentKey. The new row is
    ''' attached as that node's child. The return values of the recursive calls are ignored. The
    ''' caller gets lastAppendedName and treats a match with its own values(1) as success.
    ''' </summary>
    Private Function AppendToParentNode(ByVal nodes As TreeListNodes, ByVal parentKey As String, ByVal values() As String, _
                       ByVal imageIndex As Int16) As String

        For Each node As TreeListNode In nodes

            If node.GetValue(1) <> parentKey Then
                AppendToParentNode(node.Nodes, parentKey, values, imageIndex)
            Else
                node.TreeList.AppendNode(values, node.Id, imageIndex, imageIndex, imageIndex)
                lastAppendedName = values(1)

                ' Exit For only leaves the loop at the current depth. Sibling branches of ancestor
                ' nodes are still searched after a match.
                Exit For
            End If

        Next

        Return lastAppendedName

    End Function


    ''' <summary>
    ''' Sorts a numeric priority into six bands: up to 4, 5–6, 7–8, 9–10, 11–13, and 14 or more. For
    ''' example, 8 falls into the 7–8 band. Every Int16 value is covered by one of these cases.
    ''' </summary>
    Private Function GetPriorityText(ByVal priority As Int16) As String

        Dim result As String

        Select Case priority
            Case Is <= 4
                result = Decode("", 17)
            Case 5 To 6
                result = Decode("", 17)
            Case 7 To 8
                result = Decode("", 17)
            Case 9 To 10
                result = Decode("", 17)
            Case 11 To 13
                result = Decode("", 17)
            Case Is >= 14
                result = Decode("", 17)
            Case Else
                result = Decode("", 17)
        End Select

        Return result

    End Function

#End Region

#Region " Общие функции / процедуры "

    ''' <summary>
    ''' Выделение названия исполняемого файла процесса
    ''' </summary>
    ''' <param name="path">Путь к исполняемому файлу процесса</param>
    ''' -----------------------------------------------------------------------------
    ''' 
    Public Function NormalizeExecutablePath(ByVal path As String) As String

        ' Returns "" for empty input, for any form not matched below, and on any exception.
        Dim result As String

        Try
            If path <> "" Then

                ' The input is lowercased first, so the result is always lowercase and the prefix
                ' tests are case-insensitive.
                path = path.ToLower()

                If InStr(path, Decode("", 10)) = 0 AndAlso path.StartsWith(Decode("", 10)) AndAlso path <> Decode("", 10) Then
                    path = Trim(Regex.Split(path, Decode("", 10))(1))

                ElseIf path.StartsWith(Decode("", 10)) AndAlso path <> Decode("", 10) Then
                    path = Trim(Regex.Split(path, Decode("", 10))(1))

                ElseIf path.StartsWith(Chr(92) & Chr(63) & Chr(63) & Chr(92)) AndAlso path <> Chr(92) & Chr(63) & Chr(63) & Chr(92) Then   'Если имя файла начинается с '\??\'
                    path = path.Replace(Chr(92) & Chr(63) & Chr(63) & Chr(92), "")
                    path = Trim(Regex.Split(path, Chr(32))(0))

                ElseIf path.StartsWith(Environment.SystemDirectory.ToLower() & Chr(92)) AndAlso path <> Environment.SystemDirectory.ToLower() & Chr(92) Then
                    path = Trim(Regex.Split(path, Decode("", 10))(1))

                ElseIf path.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower() & Chr(92)) AndAlso path <> Environment.SystemDirectory.Remove(0, 1).ToLower() & Chr(92) Then
                    path = Trim(Regex.Split(path, Decode("", 10))(1))

                ElseIf path.StartsWith(Decode("", 10) & Environment.SystemDirectory.ToLower() & Chr(92)) AndAlso path <> Decode("", 10) & Environment.SystemDirectory.ToLower() & Chr(92) Then
                    path = path.Replace(Decode("", 10), "")
                    path = Trim(Regex.Split(path, Decode("", 10))(1))

                ElseIf path.StartsWith(Decode("", 10) & Environment.SystemDirectory.Remove(0, 1).ToLower() & Chr(92)) AndAlso path <> Decode("", 10) & Environment.SystemDirectory.Remove(0, 1).ToLower() & Chr(92) Then
                    path = path.Replace(Decode("", 10), "")
                    path = Trim(Regex.Split(path, Decode("", 10))(1))

                Else
                    Return ""

                End If

                ' Keeps only the text before the first code-44 character. If the remainder is
                ' wrapped in code-34 characters, the text between them is kept.
                result = Trim(path.Split(Chr(44))(0))

                If result.StartsWith(Chr(34)) AndAlso result.EndsWith(Chr(34)) Then
                    result = result.Split(Chr(34))(1)

                End If

                If result.StartsWith(Decode("", 10)) Then
                    ' GetSystemDriveRoot returns a root such as "C:\", and only its first
                    ' character (the drive letter) is prefixed.
                    result = GetSystemDriveRoot().Chars(0) & result

                End If

                If InStr(result, Decode("", 10)) = 0 Then
                    result &= Decode("", 10)

                End If

            Else
                Return ""

            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, Chr(38) & "Ошибка")
            Return ""

        End Try

        Return result

    End Function


    ''' <summary>
    ''' Проверка на наличие файла или каталога
    ''' </summary>
    ''' <param name="path">Путь к файлу или каталогу</param>
    ''' -----------------------------------------------------------------------------
    ''' 
    Public Function PathExists(ByVal path As String) As Boolean

        Try
            ' Returns True if either a file or a directory exists at the path. An exception shows
            ' a message box and yields False.
            If (File.Exists(path) = False) AndAlso (Directory.Exists(path) = False) Then
                PathExists = False
            Else
                Return True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, Chr(38) & "Ошибка")
            PathExists = False

        End Try

    End Function


    ''' <summary>
    ''' Поиск файла в каталогах, перечисленных в переменной окружения
    ''' </summary>
    ''' <param name="fileName">Имя файла</param>
    ''' -----------------------------------------------------------------------------
    ''' 
    Public Function FindPathVariableEntry(ByVal fileName As String) As String

        Dim variableValue As String = ""
        ' If no environment key matches, variableValue stays "". The split below then yields one
        ' empty entry, so only fileName behind a code-92 separator is tried.
        For Each variable As DictionaryEntry In Environment.GetEnvironmentVariables()
            If variable.Key.ToString.ToLower = Chr(37) Then
                variableValue = CStr(variable.Value)
            End If
        Next

        Dim parts() As String = variableValue.Split(Chr(59))
        Dim folder As String
        Dim candidate As String

        ' Entries are tried in their listed order, and the first existing candidate wins. A
        ' code-92 separator is added only when the entry lacks a trailing one.
        For index As Integer = 0 To parts.Length - 1

            folder = parts(index)

            If Not folder.EndsWith(Chr(92)) Then
                candidate = folder & Chr(92) & fileName
            Else
                candidate = folder & fileName
            End If

            If PathExists(candidate) Then
                Return candidate
            End If

        Next

        Return ""

    End Function


    Public Sub PopulateWmiTree(ByVal tree As TreeList, ByVal images As ImageList)

        Dim values As String()
        Dim ownerInfo As String()
        Dim parentKey As String
        Dim pattern As String
        Dim icon As Icon
        Dim imageIndex As Int16

        ' DoEvents here and in each iteration keeps the form responsive while the WMI enumeration
        ' runs on the UI thread.
        Application.DoEvents()
        Dim processClass As New ManagementClass(Chr(87) & Chr(105) & Chr(110) & Chr(51) & Chr(50) & Chr(95) & Chr(80) & Chr(114) & Chr(111) & _
             Chr(99) & Chr(101) & Chr(115) & Chr(115))
        For Each wmiObject As ManagementObject In processClass.GetInstances()
            Application.DoEvents()

            values = New String(9) {}
            ownerInfo = New String(2) {}

            parentKey = ""

            ' Each column is read in its own Try. A missing or failing property leaves only that
            ' column as Nothing, and the row is still added.
            Try
                values(0) = CStr(wmiObject(Decode("", 5)))
            Catch
            End Try

            Try
                values(1) = wmiObject(Decode("", 5)).ToString()
            Catch
            End Try

            Try
                parentKey = wmiObject(Decode("", 5)).ToString()
            Catch
            End Try

            Try
                wmiObject.InvokeMethod(Chr(71) & Chr(101) & Chr(116) & Chr(79) & Chr(119) & Chr(110) & Chr(101) & Chr(114) & Chr(81) & Chr(117) & Chr(101) & Chr(114) & Chr(121), CType(ownerInfo, Object()))

                values(2) = ownerInfo(0)

            Catch

            End Try

            Try
                values(3) = wmiObject(Decode("", 5)).ToString()
                ' If the value is not numeric, CShort throws. The raw property text then stays in
                ' column 3.
                values(3) = GetPriorityText(CShort(values(3)))
            Catch
            End Try

            Try
                ' Converts the value to thousands by dividing by 1024, and CInt rounds the result.
                ' For example, 10240000 becomes 10000.
                values(4) = CStr(CInt(CDbl(wmiObject(Decode("", 5)).ToString()) / 1024))
            Catch
            End Try

            Try
                values(5) = CStr(wmiObject(Chr(69) & Chr(120) & Chr(101) & Chr(99) & Chr(117) & Chr(116) & Chr(97) & Chr(98) & Chr(108) & Chr(101) & Chr(80) & Chr(97) & Chr(116) & Chr(104)))
            Catch
            End Try

            Try
                values(6) = CStr(wmiObject(Decode("", 5)))
            Catch
            End Try

            Try
                ' When the command text in column 6 contains the marker, column 5 is replaced by
                ' the normalized path. If that path does not match pattern, it is looked up in the
                ' environment's search directories instead.
                If values(6) IsNot Nothing AndAlso InStr(values(6).ToLower(), Decode("", 5)) > 0 Then
                    pattern = Decode("", 5)
                    values(5) = NormalizeExecutablePath(values(6))

                    If values(5) <> "" AndAlso Trim(Regex.Match(values(5), pattern).ToString()) = "" Then
                        values(5) = FindPathVariableEntry(values(5))
                    End If
                End If
            Catch
            End Try

            Try

                If values(5) IsNot Nothing Then
                    icon = IconHelper.GetIcon(values(5), IconHelper.IconSize.Small, "")
                    If icon IsNot Nothing Then
                        images.Images.Add(icon)
                    End If
                    ' The index is always the last image in the list. If no icon was added, it
                    ' therefore points at the previous image. Indices 0 and 1 must already be
                    ' present in the image list.
                    imageIndex = CShort(images.Images.Count - 1)

                ElseIf values(1) = Decode("", 5) OrElse values(1) = Decode("", 5) Then
                    imageIndex = 0

                Else
                    imageIndex = 1

                End If

            Catch
                imageIndex = 1

            End Try

            Try
                If wmiObject(Decode("", 5)) IsNot Nothing Then
                    ' The property is a WMI datetime string. ManagementDateTimeConverter turns it
                    ' into a DateTime, which is shown in local format.
                    values(7) = ManagementDateTimeConverter.ToDateTime(CStr(wmiObject(Decode("", 5)))).ToString()
                End If
            Catch
            End Try

            Try
                If values(5) IsNot Nothing Then
                    values(8) = System.Diagnostics.FileVersionInfo.GetVersionInfo(values(5)).CompanyName
                End If

            Catch
            End Try

            values(9) = ""

            ' The first row goes to the root. After that, each row is nested under its parent when
            ' the parent is already in the tree. Otherwise it is added at the root. Rows whose
            ' parent is listed later are never moved under that parent.
            If tree.Nodes.Count = 0 Then
                tree.AppendNode(values, -1, imageIndex, imageIndex, imageIndex)
            Else
                If AppendToParentNode(tree.Nodes, parentKey, values, imageIndex) <> values(1) Then
                    tree.AppendNode(values, -1, imageIndex, imageIndex, imageIndex)
                End If
            End If

        Next

        tree.ExpandAll()

    End Sub


    ''' <summary>
    ''' Корневой каталог системного диска
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    ''' 
    Private Function GetSystemDriveRoot() As String

        ' Takes the parent of the parent of the system directory. For example, C:\Windows\System32
        ' gives C:\Windows, which gives C:\.
        GetSystemDriveRoot = Directory.GetParent(Directory.GetParent(Environment.SystemDirectory).ToString()).ToString()

    End Function

    Public Sub ShowImage(ByVal pictureBox As PictureBox, ByVal filePath As String)

        Try
            ' If GetIcon returns Nothing, calling ToBitmap throws. The Catch then clears the
            ' picture.
            pictureBox.Image = IconHelper.GetIcon(filePath, IconHelper.IconSize.Large, "").ToBitmap
        Catch
            pictureBox.Image = Nothing
        End Try


    End Sub

    Public Function SetProcessPriority(ByVal processId As Integer, ByVal priority As String) As Boolean

        Try
            Dim proc As Process = Process.GetProcessById(processId)

            ' Six names spelled as character codes map to the six ProcessPriorityClass values. Any
            ' other string changes nothing but still returns True.
            Select Case priority

                Case Chr(78) & Chr(111) & Chr(114) & Chr(109) & Chr(97) & Chr(108)
                    proc.PriorityClass = ProcessPriorityClass.Normal

                Case Chr(72) & Chr(105) & Chr(103) & Chr(104)
                    proc.PriorityClass = ProcessPriorityClass.High

                Case Chr(73) & Chr(100) & Chr(108) & Chr(101)
                    proc.PriorityClass = ProcessPriorityClass.Idle

                Case Chr(66) & Chr(101) & Chr(108) & Chr(111) & Chr(119) & Chr(32) & Chr(110) & Chr(111) & Chr(114) & Chr(109) & Chr(97) & Chr(108)
                    proc.PriorityClass = ProcessPriorityClass.BelowNormal

                Case Chr(65) & Chr(122) & Chr(111) & Chr(118) & Chr(101) & Chr(32) & Chr(110) & Chr(111) & Chr(114) & Chr(109) & Chr(97) & Chr(108)
                    proc.PriorityClass = ProcessPriorityClass.AboveNormal

                Case Chr(82) & Chr(101) & Chr(97) & Chr(108) & Chr(32) & Chr(116) & Chr(105) & Chr(109) & Chr(101)
                    proc.PriorityClass = ProcessPriorityClass.RealTime

            End Select

            Return True

        Catch ex As Exception
            ' Failures, such as a process that has exited or a priority change that is refused,
            ' show the message and return False.
            MessageBox.Show(ex.Message)
            Return False

        End Try

    End Function

#End Region

End Module
