' Scans the registry's classes root for keys whose default values are empty, name a class that
' cannot be found, or are flagged by CommandPathResolver.IsInstalledProgram, and records each hit
' through the inherited AddEntry. Execute runs ScanClassesRoot, which makes three passes over the
' subkeys of one decoded root key: a class pass, a path pass and a reference pass. Each pass walks
' the tree depth-first with a Scan method that calls its matching Check method on a subkey before
' descending into it. The inherited ValueName holds the top-level subkey being scanned, and
' CheckCancelled runs between steps. Handlers that list PanelException rethrow it, while other
' exceptions are logged and the walk moves on.
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Adds the scanning logic to RegistryScanner, which supplies status text, cancellation checks,
''' ValueName, ContainsSubKeyValue and AddEntry.
''' </summary>
Friend Class RegistryCleaner
    Inherits RegistryScanner

#Region "Construction"

    ''' <summary>
    ''' Sets the inherited AddEnabled flag when the object is built, before Execute can run.
    ''' </summary>
    Public Sub New()
        AddEnabled = True
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns True for one decoded name, or when any of three classes-root lookups opens; each
    ''' lookup is a decoded prefix joined to sClassName. It returns False only when all three
    ''' lookups come back Nothing. Callers add an entry only on False, so a lookup that fails with
    ''' an ordinary exception is logged and counted as existing, and the value is never flagged
    ''' because of that error.
    ''' </summary>
    Private Shared Function IsClassExists(ByVal sClassName As String) As Boolean
        Dim bSubKeyExists As Boolean = False

        Try
            ' This name counts as existing without any registry lookup.
            If String.Equals(sClassName, [Module].Decode("", 10)) Then
                Return True
            End If

            ' OrElse stops at the first lookup that opens, so later prefixes are tried only when
            ' earlier ones return Nothing.
            Dim bKeyFound As Boolean = Registry.ClassesRoot.OpenSubKey([Module].Decode("", 10) & sClassName) IsNot Nothing OrElse
                Registry.ClassesRoot.OpenSubKey([Module].Decode("", 10) & sClassName) IsNot Nothing OrElse
                Not (Registry.ClassesRoot.OpenSubKey([Module].Decode("", 10) & sClassName) Is Nothing)
            If Not bKeyFound Then
                Return False
            End If

            bSubKeyExists = True
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
            ' A failed lookup counts as found, so the caller adds no entry for this value.
            bSubKeyExists = True
        End Try

        Return bSubKeyExists
    End Function

    ''' <summary>
    ''' Each of the three passes reopens the same decoded root key in its own Try, so an error that
    ''' ends one pass is logged and the next pass still runs. If the root key cannot be opened, the
    ''' Return leaves the whole method and the remaining passes are skipped. Errors raised for a
    ''' single subkey are caught inside the loop, so one bad subkey does not end the pass.
    ''' </summary>
    Private Sub ScanClassesRoot()
        Dim rKey As RegistryKey
        Dim sKeyName As String

        ' The status line is set and cancellation is checked before the first registry access.
        SetStatusText([Module].Decode("", 1))
        CheckCancelled()

        Try
            rKey = Registry.ClassesRoot.OpenSubKey([Module].Decode("", 1))
            If rKey Is Nothing Then
                Return
            End If
            For Each sKeyName In rKey.GetSubKeyNames()
                ' ValueName is the inherited field shared with the base class; it holds the
                ' current top-level subkey name for both the status text and the scan call.
                ValueName = sKeyName
                SetStatusText([Module].Decode("", 1) & ValueName)
                CheckCancelled()
                Try
                    ' The top-level subkey name is passed as the class name, so any entry that
                    ' CheckClassKey builds from it points back to this subkey rather than to the
                    ' nested key that was checked.
                    ScanClassKeys(ValueName, [Module].Decode("", 1) & ValueName)
                    CheckCancelled()
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

        ' Second pass: the same subkeys are walked again, this time for path-style values.
        Try
            rKey = Registry.ClassesRoot.OpenSubKey([Module].Decode("", 1))
            If rKey Is Nothing Then
                Return
            End If
            For Each sKeyName In rKey.GetSubKeyNames()
                ValueName = sKeyName
                SetStatusText([Module].Decode("", 1) & ValueName)
                CheckCancelled()
                Try
                    ' Only the key path is passed here; path checks have no class name.
                    ScanPathKeys([Module].Decode("", 1) & ValueName)
                    CheckCancelled()
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try

        ' Third pass: the same subkeys are walked a last time for reference values.
        Try
            rKey = Registry.ClassesRoot.OpenSubKey([Module].Decode("", 1))
            If rKey Is Nothing Then
                Return
            End If
            For Each sKeyName In rKey.GetSubKeyNames()
                ValueName = sKeyName
                SetStatusText([Module].Decode("", 1) & ValueName)
                CheckCancelled()
                Try
                    ScanReferenceKeys([Module].Decode("", 1) & ValueName)
                    CheckCancelled()
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            Next
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each block tests the lowercased key path against one decoded suffix, then reopens the key
    ''' read-only, reads its default value, closes it and sorts the value into a case. The blocks do
    ''' not exclude one another, so a path that ends with several suffixes is checked by each of
    ''' them. A key that cannot be opened returns from the method, which skips all later blocks.
    ''' </summary>
    Private Sub CheckClassKey(ByVal sClassName As String, ByVal sKeyPath As String)
        Dim sValue As String = Nothing
        Dim rSubKey As RegistryKey

        Try
            ' The path is lowercased before the suffix test, so only a decoded suffix written in
            ' lower case can match.
            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                ' This entry is added before the default value is read, so the same key can also
                ' produce a second entry below.
                If ContainsSubKeyValue(Registry.ClassesRoot, sKeyPath) Then
                    AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                End If
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    ' An empty name reads the key's unnamed default value; when it is absent, the
                    ' "" fallback sends the value to the empty-value cases.
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue <> "" Then
                        ' A value that starts and ends with the decoded markers is treated as a
                        ' class name and looked up through IsClassExists. The entry uses the
                        ' decoded prefix plus sClassName as its key, not sKeyPath.
                        If sValue.StartsWith([Module].Decode("", 1)) AndAlso sValue.EndsWith([Module].Decode("", 1)) Then
                            If Not IsClassExists(sValue) Then
                                AddEntry([Module].Decode("", 1), [Module].Decode("", 1) & sClassName, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                            End If
                        ElseIf CommandPathResolver.IsInstalledProgram(sValue) Then
                            AddEntry([Module].Decode("", 1), [Module].Decode("", 1) & sClassName, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                        End If
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    ' An empty default value is flagged on its own, with no further lookup.
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf sValue.StartsWith([Module].Decode("", 1)) AndAlso sValue.EndsWith([Module].Decode("", 1)) Then
                        If Not IsClassExists(sValue) Then
                            AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                        End If
                    Else
                        Try
                            ' A value without markers is used directly as a classes-root key name.
                            ' For example, a value of abc with no key named abc under the root
                            ' returns Nothing, and an entry is added with abc as its data.
                            If Registry.ClassesRoot.OpenSubKey(sValue, False) Is Nothing Then
                                AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                            End If
                        Catch ex As PanelException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.Log(ex)
                        End Try
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf sValue.StartsWith([Module].Decode("", 1)) AndAlso sValue.EndsWith([Module].Decode("", 1)) Then
                        If Not IsClassExists(sValue) Then
                            AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                        End If
                    Else
                        Try
                            If Registry.ClassesRoot.OpenSubKey(sValue, False) Is Nothing Then
                                AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                            End If
                        Catch ex As PanelException
                            Throw
                        Catch ex As Exception
                            ErrorLogger.Log(ex)
                        End Try
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf sValue.StartsWith([Module].Decode("", 1)) AndAlso sValue.EndsWith([Module].Decode("", 1)) AndAlso Not IsClassExists(sValue) Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf CommandPathResolver.IsInstalledProgram(sValue) Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf CommandPathResolver.IsInstalledProgram(sValue) Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf CommandPathResolver.IsInstalledProgram(sValue) Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf sValue.StartsWith([Module].Decode("", 1)) AndAlso sValue.EndsWith([Module].Decode("", 1)) AndAlso Not IsClassExists(sValue) Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 1)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", "", [Module].Decode("", 1), [Module].Decode("", 1))
                    ElseIf sValue.StartsWith([Module].Decode("", 1)) AndAlso sValue.EndsWith([Module].Decode("", 1)) Then
                        If Not IsClassExists(sValue) Then
                            AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                        End If
                    ElseIf CommandPathResolver.IsInstalledProgram(sValue) Then
                        AddEntry([Module].Decode("", 1), sKeyPath, "", sValue, [Module].Decode("", 1), [Module].Decode("", 1))
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first. Each subkey is checked and then recursed into, so every
    ''' descendant is checked once, before its own children. The decoded separator joins each name
    ''' onto the parent path. The per-subkey Try logs an ordinary error and moves on to the next
    ''' sibling.
    ''' </summary>
    Private Sub ScanClassKeys(ByVal sClassName As String, ByVal sKeyPath As String)
        Dim sSubKey As String
        Dim rKey As RegistryKey

        Try
            rKey = Registry.ClassesRoot.OpenSubKey(sKeyPath)
            If Not rKey Is Nothing Then
                For Each sSubKey In rKey.GetSubKeyNames()
                    Try
                        ' The check comes before the recursion, so a parent key's entry is added
                        ' before any entry for its children.
                        CheckClassKey(sClassName, sKeyPath & [Module].Decode("", 7) & sSubKey)
                        ScanClassKeys(sClassName, sKeyPath & [Module].Decode("", 7) & sSubKey)
                        CheckCancelled()
                    Catch ex As PanelException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Log(ex)
                    End Try
                Next
                ' The key is closed only after all of its children have been handled.
                rKey.Close()
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Has two suffix blocks with the same read-and-classify steps as CheckClassKey. Its inner
    ''' catches list only Exception, so any exception raised inside them, PanelException included,
    ''' is logged there rather than passed to the outer handler.
    ''' </summary>
    Private Sub CheckReferenceKey(ByVal sKeyPath As String)
        Dim sValue As String = Nothing
        Dim rSubKey As RegistryKey

        Try
            If sKeyPath.ToLower.EndsWith([Module].Decode("", 11)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 11), sKeyPath, "", "", [Module].Decode("", 11), [Module].Decode("", 11))
                    ElseIf sValue.StartsWith([Module].Decode("", 11)) AndAlso sValue.EndsWith([Module].Decode("", 11)) Then
                        Try
                            ' The first block looks up marked values itself, joining a decoded
                            ' prefix to the value, and does not use IsClassExists. A value is
                            ' flagged when that one key cannot be opened.
                            If Registry.ClassesRoot.OpenSubKey([Module].Decode("", 11) & sValue, False) Is Nothing Then
                                AddEntry([Module].Decode("", 11), sKeyPath, "", sValue, [Module].Decode("", 11), [Module].Decode("", 11))
                            End If
                        Catch ex As Exception
                            ErrorLogger.Log(ex)
                        End Try
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 11)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 11), sKeyPath, "", "", [Module].Decode("", 11), [Module].Decode("", 11))
                    ElseIf sValue.StartsWith([Module].Decode("", 11)) AndAlso sValue.EndsWith([Module].Decode("", 11)) AndAlso Not IsClassExists(sValue) Then
                        AddEntry([Module].Decode("", 11), sKeyPath, "", sValue, [Module].Decode("", 11), [Module].Decode("", 11))
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Has the same depth-first shape as ScanClassKeys, with a different decoded separator. The
    ''' loop body has no Try of its own, but CheckReferenceKey and the recursive call catch their
    ''' own ordinary errors. An error at this level, such as reading the subkey names, ends only
    ''' this level's loop and is logged.
    ''' </summary>
    Private Sub ScanReferenceKeys(ByVal sKeyPath As String)
        Dim rKey As RegistryKey
        Dim sSubKey As String

        Try
            Try
                rKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                If Not rKey Is Nothing Then
                    For Each sSubKey In rKey.GetSubKeyNames()
                        CheckReferenceKey(sKeyPath & [Module].Decode("", 15) & sSubKey)
                        ScanReferenceKeys(sKeyPath & [Module].Decode("", 15) & sSubKey)
                        CheckCancelled()
                    Next
                    rKey.Close()
                End If
            Catch ex As PanelException
                Throw
            Catch ex As Exception
                ErrorLogger.Log(ex)
            End Try
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks path-style default values under two decoded suffixes. Empty values are always
    ''' recorded, and other values are recorded when IsInstalledProgram returns True for them. As in
    ''' CheckReferenceKey, the inner catches list only Exception.
    ''' </summary>
    Private Sub CheckPathKey(ByVal sKeyPath As String)
        Dim sValue As String = Nothing
        Dim rSubKey As RegistryKey

        Try
            If sKeyPath.ToLower.EndsWith([Module].Decode("", 3)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 3), sKeyPath, "", "", [Module].Decode("", 3), [Module].Decode("", 3))
                    Else
                        ' When the last path segment is a single character, its parent directory
                        ' is checked instead. For example, C:\Tools\x gives the file name x, which
                        ' has length 1, so C:\Tools is passed on. For C:\Tools\ the file name is
                        ' empty, so the value is kept as it is.
                        If Path.GetFileName(sValue).Length = 1 Then
                            sValue = Path.GetDirectoryName(sValue)
                        End If
                        If CommandPathResolver.IsInstalledProgram(sValue) Then
                            AddEntry([Module].Decode("", 3), sKeyPath, "", sValue, [Module].Decode("", 3), [Module].Decode("", 3))
                        End If
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If

            If sKeyPath.ToLower.EndsWith([Module].Decode("", 3)) Then
                Try
                    rSubKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
                    If rSubKey Is Nothing Then
                        Return
                    End If
                    sValue = CStr(rSubKey.GetValue("", ""))
                    rSubKey.Close()
                    If sValue = "" Then
                        AddEntry([Module].Decode("", 3), sKeyPath, "", "", [Module].Decode("", 3), [Module].Decode("", 3))
                    ElseIf CommandPathResolver.IsInstalledProgram(sValue) Then
                        AddEntry([Module].Decode("", 3), sKeyPath, "", sValue, [Module].Decode("", 3), [Module].Decode("", 3))
                    End If
                Catch ex As Exception
                    ErrorLogger.Log(ex)
                End Try
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Recurses like the other Scan methods, using its own decoded separator. Each subkey is
    ''' checked before its children, and the key is closed once its loop finishes.
    ''' </summary>
    Private Sub ScanPathKeys(ByVal sKeyPath As String)
        Dim rKey As RegistryKey
        Dim sSubKey As String

        Try
            rKey = Registry.ClassesRoot.OpenSubKey(sKeyPath, False)
            If Not rKey Is Nothing Then
                For Each sSubKey In rKey.GetSubKeyNames()
                    CheckPathKey(sKeyPath & [Module].Decode("", 9) & sSubKey)
                    ScanPathKeys(sKeyPath & [Module].Decode("", 9) & sSubKey)
                    CheckCancelled()
                Next
                rKey.Close()
            End If
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.Log(ex)
        End Try
    End Sub

#End Region

#Region "Override Methods"

    ''' <summary>
    ''' The base class calls this override as the scan's entry point, and all work runs through
    ''' ScanClassesRoot's three passes in order.
    ''' </summary>
    Protected Overrides Sub Execute()
        ScanClassesRoot()
    End Sub

#End Region

End Class
