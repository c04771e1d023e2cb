' Scans the Windows registry for problem entries and records each finding through the base class's
' AddResult, updating StatusLabel as it goes. StartScan runs two empty-key passes under
' LocalMachine, then walks the CurrentUser and LocalMachine roots recursively, checking whether
' value names or string values refer to missing paths via PathChecker. Keys whose path ends with
' EncodedKeySuffix are handled differently: their value names are decoded with DecodeName and
' Rot13 before the check. CurrentKey, CurrentName, CurrentValue and AllKeysEmpty are shared fields
' reused across methods, so their values only make sense in the call currently using them.
Imports Microsoft.Win32

Namespace App.Settings

Public Class RegistryScanner
    Inherits ScannerBase
#Region "Member"

    Public Sub New()
        MyBase.New()

        ' Tells the base class that this scanner's findings can be acted on.
        MyBase.CleanupAvailable = True
    End Sub

#End Region

#Region "Private"

    ''' <summary>
    ''' Builds the decoded name one character at a time: characters that match neither IsSymbolChar
    ''' nor IsLetterChar go through Rot13, and all others are copied unchanged. On a non-fatal error
    ''' it logs and returns EmptyString, which the caller then passes to PathChecker.IsMissing.
    ''' </summary>
    Private Function DecodeName(ByVal value As String) As String
        Try

            Dim result As String = Literals.EmptyString
            Dim text As String = value
            For index As Integer = 0 To text.Length - 1
                Dim character As Char = text(index)
                If Not (IsPlainChar(character)) Then
                    result &= Rot13(CStr(character))
                Else
                    result &= CStr(character)
                End If
            Next
            Return result
        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
        Return Literals.EmptyString
    End Function

    ''' <summary>
    ''' True when the character matches SymbolPattern or LetterPattern; if the regex check throws,
    ''' the error is logged and the result stays False.
    ''' </summary>
    Public Shared Function IsPlainChar(ByVal character As Char) As Boolean
        Dim result As Boolean = False

        Try
            If IsSymbolChar(character) OrElse IsLetterChar(character) Then
                Return True
            End If
            result = False

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' The character is converted to a one-character string and matched against SymbolPattern, so
    ''' the pattern only has to describe a single character.
    ''' </summary>
    Public Shared Function IsSymbolChar(ByVal character As Char) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(character.ToString, Literals.SymbolPattern) Then
            Return True
        End If
        Return False

    End Function

    Public Shared Function IsLetterChar(ByVal character As Char) As Boolean
        If System.Text.RegularExpressions.Regex.IsMatch(character.ToString, Literals.LetterPattern) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns True when the key and its whole subtree should be skipped by ScanSubKeys. The path
    ''' is lowercased first, so the skip marker and the ignored-key literals only match if they are
    ''' written in lower case.
    ''' </summary>
    Private Function IsExcludedKey(ByVal path As String) As Boolean
        path = path.ToLower

        ' result is False exactly when the path contains SkipMarker, and that case is excluded at
        ' once.
        Dim result As Boolean = Not (path.Contains(Literals.SkipMarker))
        If result = False Then
            Return True
        End If

        ' Otherwise a path is excluded only if it equals one of the ignored keys exactly; a child
        ' of an ignored key does not match here, but it is never reached because its parent is
        ' skipped.
        result = (path.ToLower = Literals.IgnoredKey01 OrElse _
            path = Literals.IgnoredKey02 OrElse _
            path = Literals.IgnoredKey03 OrElse _
            path = Literals.IgnoredKey04 OrElse _
            path = Literals.IgnoredKey05 OrElse _
            path = Literals.IgnoredKey06 OrElse _
            path = Literals.IgnoredKey07 OrElse _
            path = Literals.IgnoredKey08 OrElse _
            path = Literals.IgnoredKey09 OrElse _
            path = Literals.IgnoredKey10 OrElse _
            path = Literals.IgnoredKey11 OrElse _
            path = Literals.IgnoredKey12 OrElse _
            path = Literals.IgnoredKey13 OrElse _
            path = Literals.IgnoredKey14 OrElse _
            path = Literals.IgnoredKey15 OrElse _
            path = Literals.IgnoredKey16 OrElse _
            path = Literals.IgnoredKey17 OrElse _
            path = Literals.IgnoredKey18 OrElse _
            path = Literals.IgnoredKey19 OrElse _
            path = Literals.IgnoredKey20 OrElse _
            path = Literals.IgnoredKey21 OrElse _
            path = Literals.IgnoredKey22 OrElse _
            path = Literals.IgnoredKey23 OrElse _
            path = Literals.IgnoredKey24 OrElse _
            path = Literals.IgnoredKey25 OrElse _
            path = Literals.IgnoredKey26 OrElse _
            path = Literals.IgnoredKey27 OrElse _
            path = Literals.IgnoredKey28 OrElse _
            path = Literals.IgnoredKey29 OrElse _
            path = Literals.IgnoredKey30 OrElse _
            path = Literals.IgnoredKey31 OrElse _
            path = Literals.IgnoredKey32 OrElse _
            path = Literals.IgnoredKey33 OrElse _
            path = Literals.IgnoredKey34 OrElse _
            path = Literals.IgnoredKey35 OrElse _
            path = Literals.IgnoredKey36 OrElse _
            path = Literals.IgnoredKey37 OrElse _
            path = Literals.IgnoredKey38 OrElse _
            path = Literals.IgnoredKey39 OrElse _
            path = Literals.IgnoredKey40 OrElse _
            path = Literals.IgnoredKey41 OrElse _
            path = Literals.IgnoredKey42)
        If Not result Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Classic ROT13 on ASCII letters; any other code is passed through unchanged. For example, 'a'
    ''' (97) is in 97..109 and becomes 110 ('n'), and 'N' (78) is in 78..90 and becomes 65 ('A'), so
    ''' applying it twice gives back the input.
    ''' </summary>
    Private Function Rot13(ByVal value As String) As String
        Try
            Dim result As String = Literals.EmptyString
            Dim lastIndex As Integer = value.Length - 1
            Dim index As Integer = 0

            Do While index <= lastIndex
                Dim character As Char
                character = Convert.ToChar(value.Substring(index, 1))

                Dim code As Integer = Asc(character)
                If code >= 97 And code <= 109 Then
                    code += 13
                ElseIf code >= 110 And code <= 122 Then
                    code -= 13
                ElseIf code >= 65 And code <= 77 Then
                    code += 13
                ElseIf code >= 78 And code <= 90 Then
                    code -= 13
                End If
                result &= ChrW(code)

                index += 1
            Loop
            Return result
        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
        Return Literals.EmptyString
    End Function

    ''' <summary>
    ''' Records the key under MachineHiveName with empty value fields whenever IsEmptyKey says it is
    ''' empty, whatever hive the passed key belongs to.
    ''' </summary>
    Private Sub ReportEmptyKey(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            If IsEmptyKey(key, path) = True Then
                AddResult(Literals.MachineHiveName, path, Literals.EmptyString, Literals.EmptyString, Literals.EmptyKeyProblem, Literals.EmptyKeyCategory)
            End If

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk under path: each descendant is first reported if empty and then searched
    ''' itself. The key at path is never reported here, only its descendants.
    ''' </summary>
    Private Sub ReportEmptySubKeys(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            Dim subKeyName As String

            Dim subKeyNames As String()
            ' The subkey handle is disposed before the loop, so the recursion never holds more
            ' than one handle open while listing names.
            Using subKey As Microsoft.Win32.RegistryKey = key.OpenSubKey(path)
                subKeyNames = subKey.GetSubKeyNames()
            End Using
            For Each subKeyName In subKeyNames
                ' A failure on one child is logged and the loop goes on to its siblings.
                Try
                    ReportEmptyKey(key, path & Literals.KeySeparator & subKeyName)
                    ReportEmptySubKeys(key, path & Literals.KeySeparator & subKeyName)
                Catch e As FatalException
                    Throw
                Catch e As Exception
                    ErrorLogger.Log(e)
                End Try
            Next
        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
    End Sub

    ''' <summary>
    ''' AND-accumulates into AllKeysEmpty. Because VB's And does not short-circuit, HasNoValues
    ''' still runs after the flag has become False.
    ''' </summary>
    Private Sub CheckKeyEmpty(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            AllKeysEmpty = AllKeysEmpty And HasNoValues(key, path)

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every descendant of path and clears AllKeysEmpty if any of them has values. If the key
    ''' cannot be opened, the flag is also set False, so a key that cannot be read is not reported
    ''' as empty.
    ''' </summary>
    Private Sub CheckSubKeysEmpty(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            Dim subKeyName As String

            Dim subKeyNames As String()
            Using subKey As Microsoft.Win32.RegistryKey = key.OpenSubKey(path)
                subKeyNames = subKey.GetSubKeyNames()
            End Using
            For Each subKeyName In subKeyNames
                Try
                    CheckKeyEmpty(key, path & Literals.KeySeparator & subKeyName)
                    CheckSubKeysEmpty(key, path & Literals.KeySeparator & subKeyName)
                Catch e As FatalException
                    Throw
                Catch e As Exception
                    ErrorLogger.Log(e)
                End Try
            Next
        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
            AllKeysEmpty = False
        End Try
    End Sub

    ''' <summary>
    ''' Checks every value of the key at path. Both the value name and, for String or ExpandString
    ''' values, the value data are tested as paths; any other value kind is treated as empty data
    ''' and only its name is checked.
    ''' </summary>
    Private Sub ScanValues(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            StatusLabel.Text = Literals.ScanningStatus & path

            ' CurrentKey is a shared field; it is closed in Finally so the handle is released even
            ' when enumeration fails partway.
            CurrentKey = key.OpenSubKey(path)
            For Each valueName As String In CurrentKey.GetValueNames()
                Try
                    If CurrentKey.GetValueKind(valueName) = RegistryValueKind.String OrElse CurrentKey.GetValueKind(valueName) = RegistryValueKind.ExpandString Then
                        CurrentValue = CStr(CurrentKey.GetValue(valueName))
                    Else
                        CurrentValue = Literals.EmptyString
                    End If
                Catch e As Exception
                    ' If reading a value fails, the empty string stands in for its data, so only
                    ' the value name is checked for that entry.
                    ErrorLogger.Log(e)
                    CurrentValue = Literals.EmptyString
                End Try

                Try
                    If PathChecker.IsMissing(valueName) Then
                        AddResult(key.Name, path, valueName, CurrentValue, Literals.InvalidFileProblem, Literals.InvalidFileCategory)
                        RefreshDisplay()
                    ElseIf CurrentValue <> Literals.EmptyString AndAlso PathChecker.IsMissing(CurrentValue) Then
                        AddResult(key.Name, path, valueName, CurrentValue, Literals.InvalidFileProblem, Literals.InvalidFileCategory)
                        RefreshDisplay()
                    End If
                Catch e As FatalException
                    Throw
                Catch exc As Exception
                    ErrorLogger.Log(exc)
                End Try
            Next

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        Finally
            If CurrentKey IsNot Nothing Then CurrentKey.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Recursive walk of the tree below path that skips excluded subtrees and scans every other key
    ''' once, before descending into it.
    ''' </summary>
    Private Sub ScanSubKeys(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            Dim subKeyName As String

            ' If the key cannot be opened, the outer handler logs the error and this whole branch
            ' is skipped.
            Dim subKeyNames As String()
            Using subKey As Microsoft.Win32.RegistryKey = key.OpenSubKey(path)
                subKeyNames = subKey.GetSubKeyNames()
            End Using
            For Each subKeyName In subKeyNames
                Try
                    If Not (IsExcludedKey(path & Literals.KeySeparator & subKeyName)) Then
                        StatusLabel.Text = Literals.ScanningStatus & path & Literals.KeySeparator & subKeyName
                        RefreshDisplay()

                        ' At the root of a hive the path is empty, so the child's path is the bare
                        ' subkey name with no leading separator.
                        If path = Literals.EmptyString Then
                            Call ScanValues(key, subKeyName)
                            Call ScanSubKeys(key, subKeyName)
                        Else
                            ' Keys ending with EncodedKeySuffix store encoded paths in their value
                            ' names, so they are checked with ScanValueNames instead of
                            ' ScanValues.
                            If (path & Literals.KeySeparator & subKeyName).ToLower.EndsWith(Literals.EncodedKeySuffix) Then
                                ScanValueNames(key, path & Literals.KeySeparator & subKeyName)
                            Else
                                ScanValues(key, path & Literals.KeySeparator & subKeyName)
                            End If

                            ScanSubKeys(key, path & Literals.KeySeparator & subKeyName)
                        End If
                    End If
                Catch e As FatalException
                    Throw
                Catch e As Exception
                    ErrorLogger.Log(e)
                End Try

            Next

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
    End Sub
#End Region

#Region "Protected"

    ''' <summary>
    ''' Order matters for the status text only: the two empty-key passes run first, then CurrentUser
    ''' and then LocalMachine are walked from their configured root paths.
    ''' </summary>
    Protected Overrides Sub StartScan()
        ScanMachineKeys()
        ScanRegistryRoot(Microsoft.Win32.Registry.CurrentUser, Literals.UserRootPath)
        ScanRegistryRoot(Microsoft.Win32.Registry.LocalMachine, Literals.MachineRootPath)
    End Sub

#End Region

#Region "Public"

    ''' <summary>
    ''' Scans the values of the start key itself before recursing, since ScanSubKeys only scans
    ''' children.
    ''' </summary>
    Public Sub ScanRegistryRoot(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        ScanValues(key, path)
        ScanSubKeys(key, path)
    End Sub

    ''' <summary>
    ''' Runs two passes under LocalMachine. The first reports each child of FirstPassKey whose whole
    ''' subtree has no values; the second reports every empty descendant of each child of
    ''' SecondPassKey.
    ''' </summary>
    Public Sub ScanMachineKeys()
        StatusLabel.Text = Literals.FirstPassStatus
        RefreshDisplay()

        Try
            CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Literals.FirstPassKey)

            Dim subKeyNames As String() = CurrentKey.GetSubKeyNames()
            For index As Integer = 0 To subKeyNames.Length - 1
                Dim subKeyName As String = subKeyNames(index)

                CurrentName = subKeyName
                StatusLabel.Text = Literals.FirstPassItemStatus & CurrentName
                RefreshDisplay()

                ' The check covers the child itself plus all its descendants; AllKeysEmpty then
                ' tells whether every one of them had no values.
                CheckKeyEmpty(Microsoft.Win32.Registry.LocalMachine, Literals.FirstPassKeyPrefix & CurrentName)
                CheckSubKeysEmpty(Microsoft.Win32.Registry.LocalMachine, Literals.FirstPassKeyPrefix & CurrentName)
                If AllKeysEmpty Then
                    AddResult(Literals.MachineHiveName, Literals.FirstPassKeyPrefix & CurrentName, Literals.EmptyString, Literals.EmptyString, Literals.EmptyKeyProblem, Literals.EmptyKeyCategory)
                End If
                ' The flag is reset after each child so the next one starts from True; the first
                ' child relies on whatever value the flag held on entry.
                AllKeysEmpty = True
            Next

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
            ' If the first pass fails, the second pass is skipped as well.
            Return
        End Try

        StatusLabel.Text = Literals.SecondPassStatus
        RefreshDisplay()

        Try
            CurrentKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Literals.SecondPassKey)

            Dim subKeyNames() As String = CurrentKey.GetSubKeyNames()
            For index As Integer = 0 To subKeyNames.Length - 1
                Dim subKeyName As String = subKeyNames(index)

                CurrentName = subKeyName
                StatusLabel.Text = Literals.SecondPassItemStatus & CurrentName
                RefreshDisplay()

                ReportEmptySubKeys(Microsoft.Win32.Registry.LocalMachine, Literals.SecondPassKeyPrefix & CurrentName)
            Next

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the key with write access and treats each value name as encoded text. The decoded name
    ''' is tested with PathChecker.IsMissing and, if missing, reported with the original name and
    ''' the decoded value.
    ''' </summary>
    Public Sub ScanValueNames(ByVal key As Microsoft.Win32.RegistryKey, ByVal path As String)
        Try
            Dim valueNames As String()
            CurrentKey = key.OpenSubKey(path, True)
            valueNames = CurrentKey.GetValueNames()
            Dim index As Integer = 0
            Do While index < valueNames.Length
                CurrentName = valueNames(index)
                StatusLabel.Text = Literals.ScanningStatus & path & Literals.KeySeparator & CurrentName
                RefreshDisplay()
                Try

                    ' If decoding fails, DecodeName returns EmptyString and that empty string is
                    ' what gets tested as a path.
                    CurrentValue = DecodeName(CurrentName)
                    If PathChecker.IsMissing(CurrentValue) Then
                        AddResult(key.Name, path, CurrentName, CurrentValue, Literals.InvalidFileProblem, Literals.InvalidFileCategory)
                    End If
                Catch exc As Exception
                    ErrorLogger.Log(exc)
                End Try
                index += 1
            Loop

        Catch e As FatalException
            Throw
        Catch e As Exception
            ErrorLogger.Log(e)
        Finally
            ' The handle opened for this key is closed here whether or not the loop finished.
            If CurrentKey IsNot Nothing Then CurrentKey.Close()
        End Try
    End Sub
#End Region
End Class

End Namespace
