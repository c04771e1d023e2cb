' Decides whether a command line refers to a program that cannot be found on disk.
' IsInstalledProgram is the entry point: it expands environment variables, then either hands the
' line to GetProgramPath or splits it at a space and extracts a name with ProgramNamePattern.
' GetProgramPath lowercases the line, strips a recognised launcher prefix, drops arguments and
' quotes, and returns a path or an empty string. Every existence check goes through PathExists,
' which accepts files or folders, and IsInEnvironmentPath repeats that check across the PATH
' folders. Caught exceptions are passed to ErrorLogger.a and become empty or False results.
Imports System.IO
Imports System.Text.RegularExpressions

Friend Module CommandPathResolver

    ''' <summary>
    ''' Regular expression used by every Regex.Match name extraction below, so changing it changes
    ''' what IsInstalledProgram treats as the program name.
    ''' </summary>
    Private ProgramNamePattern As String = " "

    'takes command line as argument and determines program path
    Private Function GetProgramPath(ByVal commandLine As String) As String

        Dim programPath As String

        Try

            ' In VB, Nothing compares equal to "", so a null line also returns an empty string.
            If commandLine = "" Then Return ""

            ' Lowercasing makes the prefix tests case-insensitive, and the returned path is
            ' lowercase too.
            commandLine = commandLine.ToLower

            ' The first matching branch wins. Each branch excludes the bare launcher, because a
            ' line without the separator gives a one-element array, Split(...)(1) throws, and the
            ' Catch returns an empty string.
            If InStr(commandLine, Decode("", 14)) = 0 AndAlso commandLine.StartsWith("msiexec") AndAlso commandLine <> "msiexec.exe" Then
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            ElseIf commandLine.StartsWith(Decode("", 14)) AndAlso commandLine <> Decode("", 14) Then
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            ElseIf commandLine.StartsWith(Decode("", 14)) AndAlso commandLine <> Decode("", 14) Then
                commandLine = commandLine.Replace(Decode("", 14), "")
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            ElseIf commandLine.StartsWith(Environment.SystemDirectory.ToLower + Decode("", 14)) AndAlso commandLine <> Environment.SystemDirectory.ToLower + "\msiexec.exe" Then
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            ElseIf commandLine.StartsWith(Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 14)) AndAlso commandLine <> Environment.SystemDirectory.Remove(0, 1).ToLower + "\msiexec.exe" Then
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            ElseIf commandLine.StartsWith(Decode("", 14) + Environment.SystemDirectory.ToLower + Decode("", 14)) AndAlso commandLine <> Decode("", 14) + Environment.SystemDirectory.ToLower + Decode("", 14) Then
                commandLine = commandLine.Replace(Decode("", 14), "")
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            ElseIf commandLine.StartsWith(Decode("", 14) + Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 14)) AndAlso commandLine <> Decode("", 14) + Environment.SystemDirectory.Remove(0, 1).ToLower + Decode("", 14) Then
                commandLine = commandLine.Replace(Decode("", 14), "")
                commandLine = Trim(Regex.Split(commandLine, Decode("", 14))(1))
            Else
                ' An unrecognised prefix yields an empty string, which makes IsInstalledProgram
                ' fall back to a PATH search.
                Return ""
            End If

            'strip arguments
            programPath = Trim(commandLine.Split(","c)(0))

            ' The comma split just above keeps only the text before the first comma, so
            ' "x.dll,Entry" becomes "x.dll". For a quoted path, Split on the quote character then
            ' takes the text between the first pair of quotes.
            If programPath.StartsWith(Decode("", 14)) AndAlso programPath.EndsWith(Decode("", 14)) Then
                programPath = programPath.Split(""""c)(1)
            End If

            If programPath.StartsWith(Decode("", 14)) Then
                ' (0) takes the first character of the drive root, e.g. "C" from "C:\", to
                ' complete a path that lacks its drive letter. This letter is not lowercased.
                programPath = GetSystemDriveRoot()(0) & programPath
            End If

            If InStr(programPath, Decode("", 14)) = 0 Then
                programPath += Decode("", 14)
            End If

            Return programPath

        Catch ex As Exception
            ' After an exception, control falls through to the final Return "".
            ErrorLogger.a(ex)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Returns True when the referenced program cannot be located. It returns False when the
    ''' program exists, and also when the line has a shape it does not handle.
    ''' </summary>
    Public Function IsInstalledProgram(ByVal commandLine As String) As Boolean

        Dim result As Boolean = False
        Dim programName As String
        ' CByte throws if there are more than 255 dot-separated parts; that exception is caught
        ' and processing moves on to the second Try.
        Dim partCount As Byte

        If commandLine = "" Then Return result

        If InStr(commandLine, Decode("", 15)) > 0 Then
            commandLine = Environment.ExpandEnvironmentVariables(commandLine)
        End If

        If InStr(commandLine, Decode("", 15)) > 0 Then
            commandLine = commandLine.Replace(Decode("", 15), Decode("", 15))
        End If

        If InStr(commandLine.ToLower, Decode("", 15)) > 0 Then
            Try
                Dim programPath As String = GetProgramPath(commandLine)
                ' If no path can be resolved, the whole line is looked up in the PATH folders
                ' instead.
                If programPath = "" Then Return Not IsInEnvironmentPath(commandLine)
                commandLine = programPath
                If Trim(Regex.Match(commandLine, ProgramNamePattern).ToString) <> "" Then Return Not PathExists(commandLine)
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
        End If

        ' Only lines that split at spaces into exactly two pieces are examined, e.g. "tool.exe
        ' /q". Any other line falls through and returns False.
        If Regex.Split(commandLine, " ").Length = 2 AndAlso commandLine.Length > 3 Then

            If PathExists(commandLine) Then Return False

            programName = Trim(Regex.Match(commandLine, ProgramNamePattern).ToString)

            If Not PathExists(programName) Then

                Try
                    ' "c:\app\tool.exe /q" gives 2 parts, and the last part is "exe /q".
                    partCount = CByte(commandLine.Split("."c).Length)

                    If partCount > 1 Then

                        If InStr(Trim(commandLine.Split("."c)(partCount - 1)), Decode("", 15)) <> 0 Then Return False

                        If InStr(programName, Decode("", 15)) > 0 Then
                            programName = Regex.Split(programName, Decode("", 15))(0)
                            programName = Trim(Regex.Match(programName, ProgramNamePattern).ToString)
                        End If

                        If InStr(programName, Decode("", 15)) > 0 Then
                            programName = Regex.Split(programName, Decode("", 15))(0)
                            programName = Trim(Regex.Match(programName, ProgramNamePattern).ToString)
                        End If

                        If InStr(Path.GetFileNameWithoutExtension(programName), Decode("", 15)) > 0 AndAlso Trim(Regex.Match(Decode("", 15) + Path.GetFileNameWithoutExtension(programName), ProgramNamePattern).ToString).ToLower <> Decode("", 15) + Path.GetFileNameWithoutExtension(programName).ToLower Then
                            programName = Trim(Regex.Match(programName.Replace(Path.GetExtension(programName), ""), ProgramNamePattern).ToString)
                        End If

                        ' An empty extracted name returns False rather than checking an empty
                        ' path.
                        If programName = "" Then Return False

                        Return Not PathExists(programName)

                    End If
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                ' This block is reached when the line has no dot, or when the block above threw.
                Try
                    If Not Regex.IsMatch(commandLine, Decode("", 15)) Then Return False

                    If commandLine.EndsWith(Decode("", 15)) OrElse Not Path.HasExtension(commandLine) Then

                        If InStr(commandLine, Decode("", 15)) <> 0 Then Return False

                        commandLine = Regex.Split(commandLine, Decode("", 15))(0)
                        ' Keeps only the text before the first semicolon.
                        commandLine = commandLine.Split(";"c)(0)

                        Return Not PathExists(commandLine)

                    End If

                    Return False
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                Return False

            End If

            Return False

        End If

        Return result

    End Function

    ''' <summary>
    ''' Returns True if either a file or a directory exists at the path.
    ''' </summary>
    Private Function PathExists(ByVal fileOrFolder As String) As Boolean
        Dim result As Boolean
        Try
            If Not File.Exists(fileOrFolder) AndAlso Not Directory.Exists(fileOrFolder) Then
                result = False
            Else
                Return True
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
            result = False
        End Try
        Return result
    End Function

    Public Function IsInEnvironmentPath(ByVal fileName As String) As Boolean

        Dim pathValue As String = ""
        Dim candidate As String

        ' The "path" key is matched case-insensitively, and the last match wins. If no key
        ' matches, the only folder tried is "", giving a candidate of "\" + fileName.
        For Each entry As DictionaryEntry In Environment.GetEnvironmentVariables
            If entry.Key.ToString.ToLower = "path" Then
                pathValue = CStr(entry.Value)
            End If
        Next

        For Each folder As String In pathValue.Split(";"c)
            ' Adds a separator only when the folder lacks one, so no double backslash is formed.
            If Not folder.EndsWith("\") Then
                candidate = folder + "\" + fileName
            Else
                candidate = folder + fileName
            End If

            If PathExists(candidate) Then Return True
        Next

        Return False

    End Function

    ''' <summary>
    ''' Goes two levels up from the system directory, e.g. "C:\Windows\System32" to "C:\Windows" to
    ''' "C:\".
    ''' </summary>
    Private Function GetSystemDriveRoot() As String
        Dim root As String = Directory.GetParent(Directory.GetParent(Environment.SystemDirectory.ToString).ToString).ToString  'convert to string so ParentDirectory can be fetched
        Return root
    End Function

End Module
