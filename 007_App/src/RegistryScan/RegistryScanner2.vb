' Scans parts of the registry for entries that PathValidator flags and for empty keys, and reports
' each finding through ReportEntry. StartScan first runs ScanMachineKeys, which checks keys under
' a session manager folder and under the control sets for emptiness. It then walks two fixed
' folders, one under the current user root and one under the local machine root, with ScanKey. The
' walk goes depth-first through ScanSubKeys: keys whose path ends in a given extension go to
' ScanEncodedValues, which rot13-decodes value names before checking them, and all other keys go
' to ScanValues. The shared members Reg, Content, ItemName and KeyIsEmpty carry state between
' steps. StopException is rethrown at every level so cancellation ends the scan, while other
' errors are logged and the scan moves on.
#Region "Namespaces"

Imports Microsoft.Win32
Imports NorlaRia.Interfaces
Imports NorlaRia.Implementation
Imports NorlaRia.Base
Imports System.Text.RegularExpressions

#End Region

Namespace RegistryScan
    Public Class RegistryScanner2
        Inherits RegistryScannerBase

#Region "Scanner Objects"

#End Region

#Region "Scanner Methods"

        Public Sub New()

            ' The scanner is switched on as soon as it is constructed.
            IsEnabled = True

        End Sub

        ''' <summary>
        ''' Builds the decoded name one character at a time. Characters that IsSafeChar rejects go
        ''' through Rot13 and the rest are copied unchanged. For example, if letters fail both
        ''' patterns, "Nop" becomes "Abc". Any error other than StopException is logged and gives an
        ''' empty string.
        ''' </summary>
        Private Function DecodeName(ByVal value As String) As String

            Try

                Dim result As String = ScanStrings.Empty

                For Each ch As Char In value

                    If IsSafeChar(ch) = False Then

                        ' The Char is widened to a one-character String for Rot13, so each
                        ' rejected character adds exactly one character to the result.
                        result = result & Rot13(ch)

                    Else

                        result = result & ch

                    End If

                Next

                Return result

            Catch ex As StopException

                Throw

            Catch ex As Exception

                GeneralError(ex)

            End Try

            Return ScanStrings.Empty

        End Function
        ''' <summary>
        ''' A character counts as safe when its one-character string matches either of the two
        ''' patterns. On an unexpected error the error is logged and the character is treated as
        ''' unsafe.
        ''' </summary>
        Public Shared Function IsSafeChar(ByVal value As Char) As Boolean

            Dim result As Boolean = False

            Try

                If MatchesCharPatternA(value) = True OrElse MatchesCharPatternB(value) = True Then Return True

                result = False

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

            Return result

        End Function
        ''' <summary>
        ''' Each character is matched on its own as a string, so the pattern decides for a single
        ''' character only.
        ''' </summary>
        Public Shared Function MatchesCharPatternA(ByVal value As Char) As Boolean

            If Regex.IsMatch(value.ToString(), ScanStrings.CharPatternA) = True Then Return True

            Return False

        End Function
        Public Shared Function MatchesCharPatternB(ByVal value As Char) As Boolean

            If Regex.IsMatch(value.ToString(), ScanStrings.CharPatternB) = True Then Return True

            Return False

        End Function

        ''' <summary>
        ''' A path is excluded when its lowercased form contains the excluded keyword or equals one
        ''' of the 42 listed keys. The chained inequalities return False only when the path differs
        ''' from every listed key.
        ''' </summary>
        Private Function IsExcludedKey(ByVal keyPath As String) As Boolean

            ' Lowercasing comes first, so the keyword test and all the equality tests are done on
            ' the lowercased path.
            keyPath = keyPath.ToLower()
            If keyPath.Contains(ScanStrings.ExcludedKeyword) = True Then Return True
            If keyPath.ToLower() <> ScanStrings.ExcludedKey1 AndAlso _
            keyPath <> ScanStrings.ExcludedKey2 AndAlso _
            keyPath <> ScanStrings.ExcludedKey3 AndAlso _
            keyPath <> ScanStrings.ExcludedKey4 AndAlso _
            keyPath <> ScanStrings.ExcludedKey5 AndAlso _
            keyPath <> ScanStrings.ExcludedKey6 AndAlso _
            keyPath <> ScanStrings.ExcludedKey7 AndAlso _
            keyPath <> ScanStrings.ExcludedKey8 AndAlso _
            keyPath <> ScanStrings.ExcludedKey9 AndAlso _
            keyPath <> ScanStrings.ExcludedKey10 AndAlso _
            keyPath <> ScanStrings.ExcludedKey11 AndAlso _
            keyPath <> ScanStrings.ExcludedKey12 AndAlso _
            keyPath <> ScanStrings.ExcludedKey13 AndAlso _
            keyPath <> ScanStrings.ExcludedKey14 AndAlso _
            keyPath <> ScanStrings.ExcludedKey15 AndAlso _
            keyPath <> ScanStrings.ExcludedKey16 AndAlso _
            keyPath <> ScanStrings.ExcludedKey17 AndAlso _
            keyPath <> ScanStrings.ExcludedKey18 AndAlso _
            keyPath <> ScanStrings.ExcludedKey19 AndAlso _
            keyPath <> ScanStrings.ExcludedKey20 AndAlso _
            keyPath <> ScanStrings.ExcludedKey21 AndAlso _
            keyPath <> ScanStrings.ExcludedKey22 AndAlso _
            keyPath <> ScanStrings.ExcludedKey23 AndAlso _
            keyPath <> ScanStrings.ExcludedKey24 AndAlso _
            keyPath <> ScanStrings.ExcludedKey25 AndAlso _
            keyPath <> ScanStrings.ExcludedKey26 AndAlso _
            keyPath <> ScanStrings.ExcludedKey27 AndAlso _
            keyPath <> ScanStrings.ExcludedKey28 AndAlso _
            keyPath <> ScanStrings.ExcludedKey29 AndAlso _
            keyPath <> ScanStrings.ExcludedKey30 AndAlso _
            keyPath <> ScanStrings.ExcludedKey31 AndAlso _
            keyPath <> ScanStrings.ExcludedKey32 AndAlso _
            keyPath <> ScanStrings.ExcludedKey33 AndAlso _
            keyPath <> ScanStrings.ExcludedKey34 AndAlso _
            keyPath <> ScanStrings.ExcludedKey35 AndAlso _
            keyPath <> ScanStrings.ExcludedKey36 AndAlso _
            keyPath <> ScanStrings.ExcludedKey37 AndAlso _
            keyPath <> ScanStrings.ExcludedKey38 AndAlso _
            keyPath <> ScanStrings.ExcludedKey39 AndAlso _
            keyPath <> ScanStrings.ExcludedKey40 AndAlso _
            keyPath <> ScanStrings.ExcludedKey41 AndAlso _
            keyPath <> ScanStrings.ExcludedKey42 Then Return False

            ' Reached only when the path equals at least one of the listed keys.
            Return True

        End Function
        ''' <summary>
        ''' Shifts ASCII letters by 13 places within their own case and leaves every other character
        ''' as it is, so applying it twice gives back the input.
        ''' </summary>
        Private Function Rot13(ByVal text As String) As String

            Try

                Dim result As String = ScanStrings.Empty
                Dim index As Integer

                For index = 0 To text.Length - 1

                    Dim ctmp As Char = Convert.ToChar(text.Substring(index, 1))
                    Dim ascii As Integer = Asc(ctmp)

                    ' For example, 'a' (97) lies in 97..109 and becomes 110 ('n'), and 'N' (78)
                    ' lies in 78..90 and becomes 65 ('A').
                    If ascii >= 97 And ascii <= 109 Then
                        ascii = ascii + 13
                    ElseIf ascii >= 110 And ascii <= 122 Then
                        ascii = ascii - 13
                    ElseIf ascii >= 65 And ascii <= 77 Then
                        ascii = ascii + 13
                    ElseIf ascii >= 78 And ascii <= 90 Then
                        ascii = ascii - 13
                    End If

                    result = result & ChrW(ascii)

                Next

                Return result

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

            Return ScanStrings.Empty

        End Function

        ''' <summary>
        ''' Reports the key at the given path as an empty entry when the base class's
        ''' IsEmptyRegistryKey says it is empty. A failure is logged and nothing is reported.
        ''' </summary>
        Private Sub CheckEmptyKey(ByVal root As RegistryKey, ByVal path As String)

            Try

                If IsEmptyRegistryKey(root, path) = True Then

                    ReportEntry(ScanStrings.EmptyValueName, path, ScanStrings.Empty, ScanStrings.Empty, ScanStrings.EmptyDescription, ScanStrings.EmptyRemedy)

                End If

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

        End Sub
        ''' <summary>
        ''' Visits every descendant of the given path in pre-order, checking each child before
        ''' descending into it. The key at the path itself is not checked here.
        ''' </summary>
        Private Sub CheckEmptyKeysRecursive(ByVal root As RegistryKey, ByVal path As String)

            Try

                Dim subKeyName As String
                Dim subKeyNames As String()
                ' The child names are read and the key is closed before recursing, so only one
                ' handle from this level stays open during the walk below it.
                Using parentKey As RegistryKey = root.OpenSubKey(path, False)
                    subKeyNames = parentKey.GetSubKeyNames()
                End Using
                For Each subKeyName In subKeyNames
                    ' Each child has its own error handler, so a failure in one branch is logged
                    ' and the remaining siblings are still visited.
                    Try

                        CheckEmptyKey(root, path + ScanStrings.Divider + subKeyName)
                        CheckEmptyKeysRecursive(root, path + ScanStrings.Divider + subKeyName)

                    Catch ex As StopException

                        Throw

                    Catch exc As Exception

                        GeneralError(exc)

                    End Try
                Next

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

        End Sub

        Private Sub UpdateEmptyState(ByVal root As RegistryKey, ByVal path As String)

            Try

                ' The flag accumulates across the whole subtree and stays True only while every
                ' key visited so far has only its default value. The non-short-circuit And still
                ' calls HasOnlyDefaultValue after the flag is already False.
                KeyIsEmpty = KeyIsEmpty And HasOnlyDefaultValue(root, path)

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

        End Sub
        ''' <summary>
        ''' Folds every descendant of the path into KeyIsEmpty in pre-order, in the same way that
        ''' CheckEmptyKeysRecursive checks them.
        ''' </summary>
        Private Sub UpdateEmptyStateRecursive(ByVal root As RegistryKey, ByVal path As String)

            Try

                Dim subKeyName As String
                Dim subKeyNames As String()
                Using parentKey As RegistryKey = root.OpenSubKey(path, False)
                    subKeyNames = parentKey.GetSubKeyNames()
                End Using
                For Each subKeyName In subKeyNames
                    Try

                        UpdateEmptyState(root, path + ScanStrings.Divider + subKeyName)
                        UpdateEmptyStateRecursive(root, path + ScanStrings.Divider + subKeyName)

                    Catch ex As StopException

                        Throw

                    Catch exc As Exception

                        GeneralError(exc)

                    End Try
                Next

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)
                ' If this key cannot be opened or listed, the subtree is treated as not empty, so
                ' it is not reported as empty.
                KeyIsEmpty = False

            End Try
        End Sub

        ''' <summary>
        ''' Checks every value of one key. A value is reported when its name is flagged, or, failing
        ''' that, when its string data is flagged. A single value therefore produces at most one
        ''' report.
        ''' </summary>
        Private Sub ScanValues(ByVal root As RegistryKey, ByVal path As String)

            Try

                GetStatusLabel().Text = ScanStrings.LogBase & path

                ' The key is held in the shared Reg field and is closed in the Finally block, so
                ' no other method may use Reg while this one runs.
                Reg = root.OpenSubKey(path, False)
                Dim valueName As String
                For Each valueName In Reg.GetValueNames()
                    Try
                        ' Only String and ExpandString data is read. Other kinds, and values that
                        ' fail to read, leave Content empty, so only the value's name is checked
                        ' for them.
                        If Reg.GetValueKind(valueName) = RegistryValueKind.String OrElse Reg.GetValueKind(valueName) = RegistryValueKind.ExpandString Then

                            Content = CStr(Reg.GetValue(valueName))
                        Else
                            Content = ScanStrings.Empty
                        End If
                    Catch exc As Exception
                        GeneralError(exc)

                        Content = ScanStrings.Empty
                    End Try

                    Try

                        If PathValidator.IsBadValue(valueName) = True Then
                            ReportEntry(root.Name, path, valueName, Content, ScanStrings.BadValueDescription, ScanStrings.BadValueRemedy)
                            CheckCancelled()

                        ElseIf Content <> ScanStrings.Empty AndAlso PathValidator.IsBadValue(Content) = True Then
                            ReportEntry(root.Name, path, valueName, Content, ScanStrings.BadValueDescription, ScanStrings.BadValueRemedy)
                            CheckCancelled()

                        End If

                    Catch ex As StopException

                        Throw

                    Catch ex As Exception

                        GeneralError(ex)

                    End Try
                Next

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            Finally

                ' The key is closed whether the loop ends normally, fails or is stopped.
                If Reg IsNot Nothing Then Reg.Close()

            End Try

        End Sub
        ''' <summary>
        ''' Walks the subtree below the path depth-first. Each child that is not excluded has its
        ''' values checked before its own children are visited. An excluded child is skipped
        ''' together with its whole subtree.
        ''' </summary>
        Private Sub ScanSubKeys(ByVal root As RegistryKey, ByVal path As String)

            Try

                Dim subKeyName As String
                Dim subKeyNames As String()
                ' The key is opened for reading. If it is missing or cannot be opened, the error
                ' is logged and its subtree is not scanned.
                Using parentKey As RegistryKey = root.OpenSubKey(path, False)
                    subKeyNames = parentKey.GetSubKeyNames()
                End Using
                For Each subKeyName In subKeyNames
                    Try

                        If IsExcludedKey(path + ScanStrings.Divider + subKeyName) = False Then

                            GetStatusLabel().Text = ScanStrings.LogBase & path + ScanStrings.Divider + subKeyName
                            CheckCancelled()

                            ' An empty path means the walk is at the top of the root, so the child
                            ' name is used alone instead of being prefixed with the divider.
                            If path <> ScanStrings.Empty Then

                                ' Keys whose full path ends in the extension have encoded value
                                ' names and go to ScanEncodedValues. This test is made only below
                                ' the top level, because the top-level branch always uses
                                ' ScanValues.
                                If (path + ScanStrings.Divider + subKeyName).ToLower.EndsWith(ScanStrings.Ext) = True Then

                                    ScanEncodedValues(root, path & ScanStrings.Divider & subKeyName)
                                Else
                                    ScanValues(root, path + ScanStrings.Divider + subKeyName)
                                End If

                                ScanSubKeys(root, path + ScanStrings.Divider + subKeyName)

                            Else

                                ScanValues(root, subKeyName)
                                ScanSubKeys(root, subKeyName)

                            End If


                        End If

                    Catch ex As StopException

                        Throw

                    Catch exc As Exception

                        GeneralError(exc)

                    End Try
                Next

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

        End Sub

        ''' <summary>
        ''' Runs the empty-key checks first, then the value scans of the current user folder and the
        ''' local machine folder, in that order.
        ''' </summary>
        Protected Overrides Sub StartScan()

            ScanMachineKeys()
            ScanKey(Registry.CurrentUser, ScanStrings.CriticalSystemConflictsFolderCU)
            ScanKey(Registry.LocalMachine, ScanStrings.CriticalSystemConflictsFolderLM)

        End Sub

        ''' <summary>
        ''' Checks the values of the key itself first, because ScanSubKeys checks only the values of
        ''' descendants.
        ''' </summary>
        Public Sub ScanKey(ByVal root As RegistryKey, ByVal path As String)

            ScanValues(root, path)
            ScanSubKeys(root, path)

        End Sub

        ''' <summary>
        ''' Runs two phases. The first reports each session manager item whose whole subtree holds
        ''' only default values. The second reports empty keys below each control set.
        ''' </summary>
        Public Sub ScanMachineKeys()

            GetStatusLabel().Text = ScanStrings.ScanningCriticalSystemConflicts
            CheckCancelled()

            Try

                Reg = Registry.LocalMachine.OpenSubKey(ScanStrings.SessionManagerFolder, False)

                Dim subKeyName As String
                For Each subKeyName In Reg.GetSubKeyNames()

                    ItemName = subKeyName
                    GetStatusLabel().Text = ScanStrings.LogExclude & ItemName
                    CheckCancelled()

                    ' The item key is folded in first and then its descendants, so KeyIsEmpty
                    ' covers the whole subtree of that item.
                    UpdateEmptyState(Registry.LocalMachine, ScanStrings.SessionManagerPrefix & ItemName)
                    UpdateEmptyStateRecursive(Registry.LocalMachine, ScanStrings.SessionManagerPrefix & ItemName)

                    If KeyIsEmpty = True Then

                        ReportEntry(ScanStrings.EmptyValueName, ScanStrings.SessionManagerPrefix & ItemName, ScanStrings.Empty, ScanStrings.Empty, ScanStrings.EmptyDescription, ScanStrings.EmptyRemedy)

                    End If

                    ' The flag is reset after each item so the next item starts from True and the
                    ' verdict of one item does not carry over to the next.
                    KeyIsEmpty = True

                Next

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

                ' A failure in the first phase ends the method, so the control set phase runs only
                ' after the first phase has finished without error.
                Return

            End Try

            GetStatusLabel().Text = ScanStrings.RemovingEmptyKeys
            CheckCancelled()

            Try

                Reg = Registry.LocalMachine.OpenSubKey(ScanStrings.ControlSet, False)

                Dim subKeyName As String
                For Each subKeyName In Reg.GetSubKeyNames()

                    ItemName = subKeyName
                    GetStatusLabel().Text = ScanStrings.LogExcludeControlSetx & ItemName
                    CheckCancelled()

                    ' Only the descendants of each control set are checked, not the control set
                    ' key itself.
                    CheckEmptyKeysRecursive(Registry.LocalMachine, ScanStrings.ControlSetPrefix & ItemName)

                Next


            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            End Try

        End Sub

        ''' <summary>
        ''' Checks the value names of one key after decoding them with DecodeName, and reports a
        ''' value when its decoded name is flagged. The report shows the original name alongside the
        ''' decoded text.
        ''' </summary>
        Public Sub ScanEncodedValues(ByVal root As RegistryKey, ByVal path As String)

            Try

                ' Unlike ScanValues, this method opens the key for writing, and the shared Reg
                ' field again holds it until the Finally block.
                Reg = root.OpenSubKey(path, True)
                Dim valueName As String
                For Each valueName In Reg.GetValueNames()

                    ItemName = valueName
                    GetStatusLabel().Text = ScanStrings.LogBase & path & ScanStrings.Divider & ItemName
                    CheckCancelled()
                    Try

                        ' An error while decoding or checking one value is logged, and the
                        ' remaining values are still checked.
                        Content = DecodeName(ItemName)
                        If PathValidator.IsBadValue(Content) = True Then

                            ReportEntry(root.Name, path, ItemName, Content, ScanStrings.BadValueDescription, ScanStrings.BadValueRemedy)

                        End If

                    Catch ex As Exception

                        GeneralError(ex)

                    End Try

                Next

            Catch ex As StopException

                Throw

            Catch exc As Exception

                GeneralError(exc)

            Finally

                ' The key is closed on every exit path, including when the scan is stopped.
                If Reg IsNot Nothing Then Reg.Close()

            End Try

        End Sub

#End Region

    End Class
End Namespace
