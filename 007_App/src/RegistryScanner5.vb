' Walks the HKEY_CLASSES_ROOT and HKEY_CURRENT_USER hives and calls the inherited AddEntry for
' keys that match fixed rules. A key matches when a default value names a key that cannot be
' opened, when a string value fails CommandPathResolver.IsInstalledProgram, or when no non-empty
' string value turns up anywhere in its subtree. Execute runs ScanUserSoftware and then
' ScanCurrentUserValues. The recursive helpers report back through three Boolean fields that the
' caller resets before each top-level key and reads afterwards. The inherited ProgramKey,
' InstallPath and ValueName fields are reused by every method in turn. PanelException is rethrown
' from every handler, and all other exceptions are handed to ErrorLogger.a and the scan goes on.
Imports Microsoft.Win32

Friend Class RegistryScanner5
    Inherits RegistryScanner

    ''' <summary>
    ''' ScanUserSoftware sets this False before ScanClassValues and ScanClassSubKeys run. Only
    ''' ScanClassValues sets it True, when it reads a non-empty string value, so it is still False
    ''' afterwards only if the whole subtree held none.
    ''' </summary>
    Private hasClassValues As Boolean
    ''' <summary>
    ''' Plays the same role for ScanClassKey and ScanClassKeyTree, which only ever set it True.
    ''' </summary>
    Private hasKeyValues As Boolean
    ''' <summary>
    ''' Starts True and is set back to True after each key in ScanUserSoftware. CheckUserKey
    ''' overwrites it, and once it is False every level of ScanUserSubKeys stops before visiting
    ''' another subkey.
    ''' </summary>
    Private hasUserValue As Boolean = True

    ''' <summary>
    ''' Returns True only when the prefixed name opens under HKEY_CLASSES_ROOT. Any failure other
    ''' than a PanelException counts as absent.
    ''' </summary>
    Private Shared Function ClassKeyExists(ByVal keyName As String) As Boolean
        Try
            If Registry.ClassesRoot.OpenSubKey("" & keyName) IsNot Nothing Then
                Return True
            End If

            Return False
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens keyPath into ProgramKey and examines each value. Only String-kind, non-empty values
    ''' mark hasClassValues, and each one CommandPathResolver.IsInstalledProgram rejects is added
    ''' with its value name and path. A missing key returns without touching the flag.
    ''' </summary>
    Private Sub ScanClassValues(ByVal keyPath As String)
        SetStatusText("" & keyPath)
        CheckCancelled()

        Try
            ProgramKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If ProgramKey Is Nothing Then
                Return
            End If

            For Each entryName As String In ProgramKey.GetValueNames()
                ' The reset keeps a non-String value, or one whose read failed, from being judged
                ' by the previous value's path.
                InstallPath = ""

                Try
                    If ProgramKey.GetValueKind(entryName) = RegistryValueKind.String Then
                        InstallPath = CStr(ProgramKey.GetValue(entryName, ""))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                If InstallPath <> "" Then
                    ' This is set before the installed check, so a value pointing at an installed
                    ' program still counts as found and prevents the caller's empty-subtree entry.
                    hasClassValues = True

                    If Not CommandPathResolver.IsInstalledProgram(InstallPath) Then
                        AddEntry("", keyPath, entryName, InstallPath, "")
                    End If
                End If
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk. Each child is value-scanned before its own children, and CheckCancelled
    ''' runs after the child's whole subtree is done. Because the catch wraps the loop, a failure in
    ''' GetSubKeyNames or CheckCancelled ends this level's remaining siblings.
    ''' </summary>
    Private Sub ScanClassSubKeys(ByVal keyPath As String)
        Try
            Dim classKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If classKey Is Nothing Then
                Return
            End If

            For Each subKeyName As String In classKey.GetSubKeyNames()
                ScanClassValues(keyPath & "" & subKeyName)
                ScanClassSubKeys(keyPath & "" & subKeyName)
                CheckCancelled()
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    Private Sub CheckUserKey(ByVal keyPath As String)
        ' The result replaces the flag rather than being combined with it. The early return in
        ' ScanUserSubKeys is what keeps a False from being overwritten by a later True.
        hasUserValue = HasNonNullValue(Registry.CurrentUser, keyPath)
    End Sub

    ''' <summary>
    ''' Same traversal shape as ScanClassSubKeys, but over HKEY_CURRENT_USER. The flag is checked
    ''' before each child, so the walk unwinds at the first subkey that fails HasNonNullValue.
    ''' </summary>
    Private Sub ScanUserSubKeys(ByVal keyPath As String)
        Try
            Dim userKey As RegistryKey = Registry.CurrentUser.OpenSubKey(keyPath)
            If userKey Is Nothing Then
                Return
            End If

            For Each subKeyName As String In userKey.GetSubKeyNames()
                If Not hasUserValue Then
                    Return
                End If

                CheckUserKey(keyPath & "" & subKeyName)
                ScanUserSubKeys(keyPath & "" & subKeyName)
                CheckCancelled()
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' First applies the suffix rules to keyPath and its default value, then scans its string
    ''' values exactly as ScanClassValues does, but records the result in hasKeyValues.
    ''' </summary>
    Private Sub ScanClassKey(ByVal keyPath As String)
        SetStatusText("" & keyPath)
        CheckCancelled()

        Try
            ' When the key is missing or the read fails, defaultValue stays at its initial value,
            ' so the rules treat an unreadable key the same as one with that default.
            Dim defaultValue As String = ""
            Dim classKey As RegistryKey = Nothing

            Try
                classKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                If classKey IsNot Nothing Then
                    defaultValue = CStr(classKey.GetValue("", ""))
                End If
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try

            Try
                ' Each rule tests keyPath in lower case against its own suffix. The rules are
                ' independent, so a path that satisfies several adds one entry per rule.
                If keyPath.ToLower().EndsWith("") AndAlso defaultValue = "" Then
                    AddEntry("", keyPath, "", "", "")
                End If

                If keyPath.ToLower().EndsWith("") AndAlso defaultValue = "" Then
                    AddEntry("", keyPath, "", "", "")
                End If

                If keyPath.ToLower().EndsWith("") Then
                    If defaultValue <> "" Then
                        ' A delimited default value is looked up through ClassKeyExists, and the
                        ' entry is added only when that key is absent. An empty default is
                        ' reported on its own.
                        If defaultValue.StartsWith("") AndAlso defaultValue.EndsWith("") AndAlso Not ClassKeyExists(defaultValue) Then
                            AddEntry("", keyPath, "", "", "")
                        End If
                    Else
                        AddEntry("", keyPath, "", "", "")
                    End If
                End If

                If keyPath.ToLower().EndsWith("") Then
                    If defaultValue <> "" Then
                        ' Here the default value is used directly as a key name, and it is carried
                        ' into the entry when that key cannot be opened.
                        If Registry.ClassesRoot.OpenSubKey(defaultValue) Is Nothing Then
                            AddEntry("", keyPath, "", defaultValue, "")
                        End If
                    Else
                        AddEntry("", keyPath, "", "", "")
                    End If
                End If

                ' These four rules add an entry purely on ContainsSubKeyValue for the matching
                ' suffix, without looking at the default value.
                If keyPath.ToLower().EndsWith("") AndAlso ContainsSubKeyValue(Registry.ClassesRoot, keyPath) Then
                    AddEntry("", keyPath, "", "", "")
                End If

                If keyPath.ToLower().EndsWith("") AndAlso ContainsSubKeyValue(Registry.ClassesRoot, keyPath) Then
                    AddEntry("", keyPath, "", "", "")
                End If

                If keyPath.ToLower().EndsWith("") AndAlso ContainsSubKeyValue(Registry.ClassesRoot, keyPath) Then
                    AddEntry("", keyPath, "", "", "")
                End If

                If keyPath.ToLower().EndsWith("") AndAlso ContainsSubKeyValue(Registry.ClassesRoot, keyPath) Then
                    AddEntry("", keyPath, "", "", "")
                End If

                If keyPath.ToLower().EndsWith("") Then
                    classKey = Registry.ClassesRoot.OpenSubKey(keyPath)

                    If classKey IsNot Nothing Then
                        For Each subKeyName As String In classKey.GetSubKeyNames()
                            ' Subkey names in delimiters are checked as prefixed class keys. Other
                            ' subkeys are opened, and their own default value decides: an empty
                            ' value is reported, and a delimited value naming a missing key is
                            ' reported with that value.
                            If subKeyName.StartsWith("") AndAlso subKeyName.EndsWith("") Then
                                If Registry.ClassesRoot.OpenSubKey("" & subKeyName) Is Nothing Then
                                    AddEntry("", keyPath & "" & subKeyName, "", "", "")
                                End If
                            Else
                                Dim subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath & "" & subKeyName)

                                If subKey IsNot Nothing Then
                                    defaultValue = CStr(subKey.GetValue("", ""))

                                    If defaultValue = "" Then
                                        AddEntry("", keyPath & "" & subKeyName, "", "", "")
                                    ElseIf defaultValue.StartsWith("") AndAlso defaultValue.EndsWith("") AndAlso Registry.ClassesRoot.OpenSubKey("" & defaultValue) Is Nothing Then
                                        AddEntry("", keyPath & "" & subKeyName, "", defaultValue, "")
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As PanelException
                Throw
            Catch ex As Exception
                ' The rules have their own handler, so a failure in any rule still lets the value
                ' scan below run for this key.
                ErrorLogger.a(ex)
            End Try

            ProgramKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If ProgramKey Is Nothing Then
                Return
            End If

            For Each entryName As String In ProgramKey.GetValueNames()
                InstallPath = ""

                Try
                    If ProgramKey.GetValueKind(entryName) = RegistryValueKind.String Then
                        InstallPath = CStr(ProgramKey.GetValue(entryName, ""))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                If InstallPath <> "" Then
                    hasKeyValues = True

                    If Not CommandPathResolver.IsInstalledProgram(InstallPath) Then
                        AddEntry("", keyPath, entryName, InstallPath, "")
                    End If
                End If
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Like ScanClassSubKeys, but every descendant goes through ScanClassKey, so each key in the
    ''' subtree gets both the suffix rules and the value scan. The key passed in is not scanned
    ''' here; its caller does that.
    ''' </summary>
    Private Sub ScanClassKeyTree(ByVal keyPath As String)
        Try
            Dim classKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
            If classKey Is Nothing Then
                Return
            End If

            For Each subKeyName As String In classKey.GetSubKeyNames()
                ScanClassKey(keyPath & "" & subKeyName)
                ScanClassKeyTree(keyPath & "" & subKeyName)
                CheckCancelled()
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

    Protected Overrides Sub Execute()
        ' ScanCurrentUserValues runs no matter what ScanUserSoftware added.
        ScanUserSoftware()
        ScanCurrentUserValues()
    End Sub

    ''' <summary>
    ''' First pass: each top-level HKEY_CLASSES_ROOT name outside a fixed exclusion set is reported
    ''' by ContainsSubKeyValue, by its default value naming a missing key, or by its subtree holding
    ''' no non-empty string value. Second pass: each subkey of a fixed HKEY_CURRENT_USER key is
    ''' checked through ScanUserSubKeys.
    ''' </summary>
    Public Sub ScanUserSoftware()
        SetStatusText("")
        CheckCancelled()

        Try
            Dim classNames() As String = Registry.ClassesRoot.GetSubKeyNames()
            Dim classIndex As Integer = 0

            While classIndex < classNames.Length
                ' The shared ValueName field holds the current name. The second pass and
                ' ScanCurrentUserValues later overwrite it.
                ValueName = classNames(classIndex)

                Try
                    If Not (ValueName.ToLower() = "" OrElse ValueName.ToLower() = "" OrElse ValueName.ToLower() = "" OrElse ValueName.ToLower() = "" OrElse ValueName.ToLower() = "" OrElse ValueName.ToLower() = "" OrElse ValueName.ToLower() = "" OrElse ValueName.ToLower() = "") Then
                        SetStatusText("" & ValueName)
                        CheckCancelled()

                        If ContainsSubKeyValue(Registry.ClassesRoot, ValueName) Then
                            AddEntry("", ValueName, "", "", "")
                        ElseIf ValueName.StartsWith("") Then
                            ProgramKey = Registry.ClassesRoot.OpenSubKey(ValueName)

                            If ProgramKey IsNot Nothing Then
                                If ProgramKey.GetValue("", "") <> "" Then
                                    ' The default value is read as a key name, and when that key
                                    ' cannot be opened it is added as the entry's value.
                                    If Registry.ClassesRoot.OpenSubKey(CStr(ProgramKey.GetValue("", ""))) Is Nothing Then
                                        AddEntry("", ValueName, "", CStr(ProgramKey.GetValue("", "")), "")
                                    End If
                                Else
                                    ' The reset is required because the helpers only set the flag
                                    ' True. Without it, an earlier class with values would hide
                                    ' this one.
                                    hasClassValues = False
                                    ScanClassValues(ValueName)
                                    ScanClassSubKeys(ValueName)

                                    If Not hasClassValues Then
                                        AddEntry("", ValueName, "", "", "")
                                    End If
                                End If
                            End If
                        Else
                            ' ScanClassKey covers the top key itself and ScanClassKeyTree covers
                            ' its descendants. For example, a class whose only string value points
                            ' at an installed program sets the flag and gets no entry here or in
                            ' ScanClassKey.
                            hasKeyValues = False
                            ScanClassKey(ValueName)
                            ScanClassKeyTree(ValueName)

                            If Not hasKeyValues Then
                                AddEntry("", ValueName, "", "", "")
                            End If
                        End If
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                ' The increment sits outside the per-name handler, so a failing class cannot stall
                ' the loop.
                classIndex += 1
            End While
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try

        SetStatusText("")
        CheckCancelled()

        Try
            Dim softwareKey As RegistryKey = Registry.CurrentUser.OpenSubKey("")
            If softwareKey Is Nothing Then
                Return
            End If

            Dim subKeyNames() As String = softwareKey.GetSubKeyNames()
            Dim subKeyIndex As Integer = 0

            While subKeyIndex < subKeyNames.Length
                ValueName = subKeyNames(subKeyIndex)

                Try
                    SetStatusText("" & ValueName)
                    CheckCancelled()

                    ' A key that fails both ContainsSubKeyValue and HasNonNullValue gets no entry
                    ' at all.
                    If ContainsSubKeyValue(Registry.CurrentUser, "" & ValueName) Then
                        AddEntry("", "" & ValueName, "", "", "")
                    ElseIf HasNonNullValue(Registry.CurrentUser, "" & ValueName) Then
                        ' Take subkeys A, which passes, and B, which fails. CheckUserKey(B) sets
                        ' False, the walk unwinds, and no entry is added. A key with no subkeys
                        ' leaves the flag True and is reported.
                        ScanUserSubKeys("" & ValueName)

                        If hasUserValue Then
                            AddEntry("", "" & ValueName, "", "", "")
                        End If

                        ' This reset is needed because CheckUserKey never runs for a key without
                        ' subkeys, which would otherwise inherit the previous key's value.
                        hasUserValue = True
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                subKeyIndex += 1
            End While
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each subkey of a fixed HKEY_CURRENT_USER key, two fixed child paths are opened and used
    ''' only when HasNonNullValue is false for them. In the first child, each value is checked as a
    ''' prefixed class reference. In the second child, each value name is checked as a class key.
    ''' The subkey itself is reported when neither child qualified.
    ''' </summary>
    Public Sub ScanCurrentUserValues()
        Dim subKeyNames() As String
        Dim subKeyIndex As Integer
        Dim hasFirstValues As Boolean
        Dim hasSecondValues As Boolean
        Dim entryNames() As String
        Dim userKey As RegistryKey

        SetStatusText("")
        CheckCancelled()

        Try
            ProgramKey = Registry.CurrentUser.OpenSubKey("")
            If ProgramKey Is Nothing Then
                Return
            End If

            subKeyNames = ProgramKey.GetSubKeyNames()
            subKeyIndex = 0

            While subKeyIndex < subKeyNames.Length
                ' The flags record only that a child opened and failed HasNonNullValue, not that
                ' any entry was added.
                hasFirstValues = False
                hasSecondValues = False
                ValueName = subKeyNames(subKeyIndex)
                SetStatusText("" & ValueName)
                CheckCancelled()

                Try
                    userKey = Registry.CurrentUser.OpenSubKey("" & ValueName & "")

                    If userKey IsNot Nothing AndAlso Not HasNonNullValue(Registry.CurrentUser, "" & ValueName & "") Then
                        hasFirstValues = True
                        entryNames = userKey.GetValueNames()

                        For Each entryName As String In entryNames
                            Try
                                If entryName.ToLower() <> "" Then
                                    ' Each value has its own handler, so a value that CStr cannot
                                    ' convert is skipped and the rest are still read.
                                    Dim entryValue As String = CStr(userKey.GetValue(entryName, ""))

                                    If entryValue = "" Then
                                        AddEntry("", "" & ValueName & "", entryName, "", "")
                                    ElseIf Registry.ClassesRoot.OpenSubKey("" & entryValue) Is Nothing Then
                                        AddEntry("", "" & ValueName & "", entryName, entryValue, "")
                                    End If
                                End If
                            Catch ex As PanelException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.a(ex)
                            End Try
                        Next
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                Try
                    userKey = Registry.CurrentUser.OpenSubKey("" & ValueName & "")

                    If userKey IsNot Nothing AndAlso Not HasNonNullValue(Registry.CurrentUser, "" & ValueName & "") Then
                        hasSecondValues = True
                        entryNames = userKey.GetValueNames()

                        For Each entryName As String In entryNames
                            Try
                                ' Only the value name is looked up here. The value's data is never
                                ' read.
                                If Registry.ClassesRoot.OpenSubKey(entryName) Is Nothing Then
                                    AddEntry("", "" & ValueName & "", entryName, "", "")
                                End If
                            Catch ex As PanelException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.a(ex)
                            End Try
                        Next
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try

                ' If, for example, neither child key exists, or both pass HasNonNullValue, both
                ' flags stay False and the subkey itself is added.
                If Not (hasFirstValues OrElse hasSecondValues) Then
                    AddEntry("", "" & ValueName, "", "", "")
                End If

                subKeyIndex += 1
            End While
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ' Failures outside the per-subkey handlers end the whole scan, not just the current
            ' subkey.
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

End Class
