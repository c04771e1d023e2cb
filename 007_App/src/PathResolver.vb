' Turns a raw command or path string into a file path. ResolveExecutablePath expands environment
' variables and drops one trailing separator. It then either hands the text to NormalizeSystemPath
' or takes the first match of the shared pathPattern. NormalizeSystemPath strips one of several
' recognised leading prefixes, some built from the system directory, and keeps the first
' comma-separated part, unquoted and given a drive letter. When no usable path remains,
' FindOnEnvironmentPath tries each PATH folder through IsExistingFile.
Imports System.IO
Imports System.Text.RegularExpressions

Friend NotInheritable Class PathResolver

#Region " PathParser "

    ''' <summary>
    ''' Regex used by ResolveExecutablePath to pull a path out of the input.
    ''' </summary>
    Shared pathPattern As String = Decode("", 11)
    Shared matchedPath As String

    ''' <summary>
    ''' Lowercases the input, and the first matching prefix branch wins. An unmatched input returns
    ''' "". Any exception, such as Regex.Split giving fewer than two parts, also ends in "".
    ''' </summary>
    Private Shared Function NormalizeSystemPath(ByVal input As String) As String
        Dim result As String
        Try
            If input <> "" Then
                input = input.ToLower

                If InStr(input, Decode("", 0)) = 0 AndAlso input.StartsWith(Decode("", 0)) AndAlso input <> Decode("", 0) Then
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                ElseIf input.StartsWith(Decode("", 0)) AndAlso input <> Decode("", 0) Then
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                ElseIf input.StartsWith(Decode("", 0)) AndAlso input <> Decode("", 0) Then
                    input = input.Replace(Decode("", 0), "")
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                ElseIf input.StartsWith(System.Environment.SystemDirectory.ToLower + Decode("", 0)) AndAlso input <> System.Environment.SystemDirectory.ToLower + Decode("", 0) Then
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                ElseIf input.StartsWith(System.Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 0)) AndAlso input <> System.Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 0) Then
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                ElseIf input.StartsWith(Decode("", 0) + System.Environment.SystemDirectory.ToLower + Decode("", 0)) AndAlso input <> Decode("", 0) + System.Environment.SystemDirectory.ToLower + Decode("", 0) Then
                    input = input.Replace(Decode("", 0), "")
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                ElseIf input.StartsWith(Decode("", 0) + System.Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 0)) AndAlso input <> Decode("", 0) + System.Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 0) Then
                    input = input.Replace(Decode("", 0), "")
                    input = Trim(Regex.Split(input, Decode("", 0))(1))
                Else
                    Return ""
                End If

                ' Only the text before the first comma is kept, so "foo.dll,Entry" gives
                ' "foo.dll".
                result = Trim(input.Split(","c)(0))
                If result.StartsWith(Decode("", 0)) AndAlso result.EndsWith(Decode("", 0)) Then
                    ' Index 1 of a split on the quote character is the text between the first pair
                    ' of quotes.
                    result = result.Split(""""c)(1)
                End If
                If result.StartsWith(Decode("", 0)) Then
                    ' Index 0 of the drive root is its drive letter, which is prepended here.
                    result = CStr(GetSystemDriveRoot()(0)) + result
                End If
                If InStr(result, Decode("", 0)) = 0 Then
                    result += Decode("", 0)
                End If
                Return result
            End If
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' True when either a file or a directory exists there. Exceptions count as not found.
    ''' </summary>
    Public Shared Function IsExistingFile(ByVal input As String) As Boolean
        Try
            If Not System.IO.File.Exists(input) AndAlso Not Directory.Exists(input) Then Return False
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The key is compared in lowercase and the last matching variable wins. With none found, the
    ''' split gives one empty folder to probe.
    ''' </summary>
    Public Shared Function FindOnEnvironmentPath(ByVal input As String) As String
        Dim pathValue As String = ""
        For Each entry As DictionaryEntry In System.Environment.GetEnvironmentVariables()
            If entry.Key.ToString().ToLower() = Decode("", 2) Then
                pathValue = CStr(entry.Value)
            End If
        Next

        Dim folders As String() = pathValue.Split(";"c)
        Dim index As Integer = 0
        While index < folders.Length
            Dim folder As String = folders(index)
            Dim candidate As String
            ' A separator is inserted only when the folder lacks one, so the path is not doubled.
            If Not folder.EndsWith(Decode("", 2)) Then
                candidate = folder + Decode("", 2) + input
            Else
                candidate = folder + input
            End If
            ' The first existing candidate is returned in PATH order.
            If IsExistingFile(candidate) Then
                Return candidate
            End If
            index += 1
        End While

        Return ""
    End Function

    ''' <summary>
    ''' The parent of the parent of the system directory, so "C:\Windows\System32" gives "C:\".
    ''' </summary>
    Private Shared Function GetSystemDriveRoot() As String
        Return Directory.GetParent(Directory.GetParent(System.Environment.SystemDirectory.ToString).ToString).ToString
    End Function

    Public Shared Function ResolveExecutablePath(ByVal input As String) As String
        If input = "" Then
            Return ""
        End If

        input = Trim(System.Environment.ExpandEnvironmentVariables(input))
        If InStr(input, Decode("", 18)) > 0 Then
            input = input.Replace(Decode("", 18), Decode("", 18))
        End If
        If input.EndsWith(Decode("", 18)) Then
            input = input.Remove(input.Length - 1, 1) 'видаляє слешi на кiнцi рядка
        End If

        Try
            ' This branch returns its own result. An exception here falls through to the pattern
            ' logic below.
            If InStr(input.ToLower, Decode("", 18)) > 0 Then
                input = NormalizeSystemPath(input)
                If input = "" Then
                    Return input
                End If
                ' Normalized text with no pattern match is treated as a bare name and searched on
                ' PATH.
                If Trim(Regex.Match(input, pathPattern).ToString) = "" Then
                    Return FindOnEnvironmentPath(input)
                End If
                Return input
            End If
        Catch
        End Try

        If input.EndsWith(Decode("", 18)) Then
            If Not Regex.IsMatch(input, Decode("", 18)) OrElse (Not input.EndsWith(Decode("", 18)) AndAlso Path.HasExtension(input)) Then
                Return ""
            End If
            ' Keeps only the part before the first semicolon.
            input = input.Split(";"c)(0)
            Return input
        End If

        matchedPath = Trim(Regex.Match(input, pathPattern).ToString)
        ' A match of three characters or fewer is rejected, so "C:\" (length 3) sends the input to
        ' the PATH search.
        If matchedPath = "" OrElse matchedPath.Length <= 3 Then
            Return FindOnEnvironmentPath(input)      'пробуе автодоповнити шлях
        End If
        Return matchedPath
    End Function

#End Region

End Class
