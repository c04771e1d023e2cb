' Walks three branches of HKEY_CLASSES_ROOT depth-first and reports entries whose stored value
' points at a target the checks cannot locate. StartScan calls ScanClassRoots, which enumerates
' the top-level names of each branch and hands each subtree to ScanKeyTree, ScanServerKeyTree or
' ScanClassKeyTree. Those methods recurse and pass every visited path to CheckKey, CheckServerKey
' or CheckClassKey respectively. The check methods pick a rule by the path's lower-cased suffix
' and read the value through ReadDefaultValue. They resolve it with ClassIdExists, KeyExists or
' PathUtilities.mb and call ReportFindingWithDetail when that fails.
Imports Microsoft.Win32

Namespace App.Scanning

    ''' <summary>
    ''' Relies on the status label, ThrowIfStopped, HasOnlyEmptyDefault and ReportFindingWithDetail
    ''' from RegistryScanBase. It declares no fields of its own; the inherited vc is overwritten
    ''' with each top-level name as the scan advances.
    ''' </summary>
    Class ShellExtensionScanner
        Inherits RegistryScanBase

        ''' <summary>
        ''' Only sets the inherited ve; no registry access happens until StartScan runs.
        ''' </summary>
        Public Sub New()
            ve = True
        End Sub

        ''' <summary>
        ''' Returns True when the id equals the ResourceText.ªΞ entry, or when a key named by the id
        ''' exists under any of the prefixes dxd, ªΜ and enp, which are the same prefixes
        ''' ScanClassRoots walks. If probing throws, the exception is reported and block_result is
        ''' still False, so callers see the id as missing and report it.
        ''' </summary>
        Private Function ClassIdExists(ByVal classId As String) As Boolean
            Dim block_result As Boolean = False

            Try
                ' The ªΞ entry is accepted without any registry lookup.
                If classId = ResourceText.ªΞ() Then Return True

                ' AndAlso short-circuits, so later prefixes are only opened while earlier ones are
                ' absent; a key found under dxd alone is enough to set block_result.
                If Not KeyExists(ResourceText.dxd() & classId) AndAlso _
                    Not KeyExists(ResourceText.ªΜ() & classId) AndAlso _
                    Not KeyExists(ResourceText.enp() & classId) Then Return False Else block_result = True

            Catch ex As AbortSignal : Throw
            Catch ex As Exception
                ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try

            Return block_result
        End Function

        ''' <summary>
        ''' Opens the path read-only relative to HKEY_CLASSES_ROOT and closes it at once; OpenSubKey
        ''' yields Nothing for an absent key, giving False, while access errors propagate to the
        ''' caller's handler.
        ''' </summary>
        Private Function KeyExists(ByVal keyPath As String) As Boolean
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                Return key IsNot Nothing
            End Using
        End Function

        ''' <summary>
        ''' Returns the value named by ResourceText.bxu, using that same text as the fallback when
        ''' the value is absent, so a caller's comparison against bxu covers both a missing value
        ''' and one equal to it. The Object result is converted to String implicitly.
        ''' </summary>
        Private Function ReadDefaultValue(ByVal keyPath As String) As String
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                Return key.GetValue(ResourceText.bxu(), ResourceText.bxu())
            End Using
        End Function

        ''' <summary>
        ''' Runs three independent passes, each in its own try block, so a failure to open one root
        ''' still lets the next pass run. Each pass enumerates the immediate subkey names of one
        ''' root and walks the subtree formed by a prefix plus that name.
        ''' </summary>
        Private Sub ScanClassRoots()
            GetStatusLabel().Text = ResourceText.ªΖ()
            ThrowIfStopped()

            Dim arr_key_names As String()

            Try
                ' Names come from the dmh key, but the subtree walked is dxd plus the name; if the
                ' root can't be opened, the resulting exception is reported and only this pass is
                ' skipped.
                arr_key_names = Registry.ClassesRoot.OpenSubKey(ResourceText.dmh()).GetSubKeyNames()
                Dim i As Integer = 0

                Do While i < arr_key_names.Length
                    ' The status label is updated and a stop is checked before each top-level
                    ' entry, so the label shows the entry currently being walked.
                    vc = arr_key_names(i)
                    GetStatusLabel().Text = ResourceText.ªΗ() & vc
                    ThrowIfStopped()

                    Try
                        ' The top-level name is passed separately so the ent rule in CheckKey can
                        ' report against dxd plus this name however deep the match is.
                        ScanKeyTree(vc, ResourceText.dxd() & vc)
                        ThrowIfStopped()
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try

                    i += 1
                Loop

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try

            Try
                ' Second pass: names under ªΘ, subtrees under enp, checked by the CheckServerKey
                ' rules.
                arr_key_names = Registry.ClassesRoot.OpenSubKey(ResourceText.ªΘ()).GetSubKeyNames()
                Dim i As Integer = 0

                Do While i < arr_key_names.Length
                    vc = arr_key_names(i)
                    GetStatusLabel().Text = ResourceText.ªΙ() & vc
                    ThrowIfStopped()

                    Try
                        ScanServerKeyTree(ResourceText.enp() & vc)
                        ThrowIfStopped()
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try

                    i += 1
                Loop

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try

            Try
                ' Third pass: names under ªΚ, subtrees under ªΜ, checked by the CheckClassKey
                ' rules.
                arr_key_names = Registry.ClassesRoot.OpenSubKey(ResourceText.ªΚ()).GetSubKeyNames()
                Dim i As Integer = 0

                Do While i < arr_key_names.Length
                    vc = arr_key_names(i)
                    GetStatusLabel().Text = ResourceText.ªΛ() & vc
                    ThrowIfStopped()

                    Try
                        ScanClassKeyTree(ResourceText.ªΜ() & vc)
                        ThrowIfStopped()
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try

                    i += 1
                Loop

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Applies up to nine suffix rules to one path. They are separate If blocks rather than
        ''' ElseIf, so a path ending with several suffixes is checked by each matching rule. Because
        ''' the path is lower-cased before EndsWith, a suffix text containing upper-case letters
        ''' would never match. Each rule has its own try, so a failure in one does not skip the
        ''' rest.
        ''' </summary>
        Private Sub CheckKey(ByVal keyName As String, ByVal keyPath As String)
            Try
                ' This rule can report twice: once for the key itself when HasOnlyEmptyDefault
                ' holds, and once for its value. The value finding is filed against the top-level
                ' entry dxd plus keyName rather than the deep path.
                If keyPath.ToLower.EndsWith(ResourceText.ent()) Then
                    If HasOnlyEmptyDefault(Registry.ClassesRoot, keyPath) Then
                        ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.enu(), ResourceText.eib())
                    End If

                    Try
                        ' A value equal to bxu is not a finding in this rule, unlike most of the
                        ' rules below.
                        Dim value As String = ReadDefaultValue(keyPath)

                        If value <> ResourceText.bxu() Then
                            ' A value that both starts with dwo and ends with dwp is treated as a
                            ' class id and looked up with ClassIdExists. Any other value goes to
                            ' PathUtilities.mb, and False from either produces a finding.
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) Then
                                If ClassIdExists(value) = False Then
                                    ReportFindingWithDetail(ResourceText.cpi(), ResourceText.dxd() & keyName, ResourceText.bxu(), value, ResourceText.env(), ResourceText.eib())
                                End If
                            Else
                                If PathUtilities.mb(value) = False Then
                                    ReportFindingWithDetail(ResourceText.cpi(), ResourceText.dxd() & keyName, ResourceText.bxu(), value, ResourceText.env(), ResourceText.eib())
                                End If
                            End If
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' Here and in the eny rule, a value equal to bxu is itself a finding. Non-id
                ' values are looked up as a key path relative to HKEY_CLASSES_ROOT instead of
                ' through PathUtilities.mb.
                If keyPath.ToLower.EndsWith(ResourceText.enw()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.ªº(), ResourceText.eib())
                        Else
                            ' Wrapped ids use the full ClassIdExists test, and its failure is
                            ' reported with the same enx text as a missing key path.
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) Then
                                If ClassIdExists(value) = False Then
                                    ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.enx(), ResourceText.eib())
                                End If
                            Else
                                Try
                                    ' Guarded separately, so an exception while opening the target
                                    ' is reported but produces no finding.
                                    If Not KeyExists(value) Then
                                        ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.enx(), ResourceText.eib())
                                    End If
                                Catch ex As AbortSignal : Throw
                                Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                                End Try
                            End If
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' Mirrors the enw rule with its own texts: enz for a value equal to bxu, and eoa
                ' for an unresolved id or key path.
                If keyPath.ToLower.EndsWith(ResourceText.eny()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.enz(), ResourceText.eib())
                        Else
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) Then
                                If ClassIdExists(value) = False Then
                                    ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.eoa(), ResourceText.eib())
                                End If
                            Else
                                Try
                                    If Not KeyExists(value) Then
                                        ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.eoa(), ResourceText.eib())
                                    End If
                                Catch ex As AbortSignal : Throw
                                Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                                End Try
                            End If
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' Only values wrapped in dwo and dwp are resolved here; any other value not equal
                ' to bxu passes without a finding.
                If keyPath.ToLower.EndsWith(ResourceText.enn()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.eno(), ResourceText.eib())
                        Else
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) AndAlso ClassIdExists(value) = False Then ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.eoa(), ResourceText.eib())
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' The dwi, ªΈ and ªΌ rules share one shape. A value equal to bxu is reported with
                ' the rule's first text; otherwise the value is only checked with PathUtilities.mb
                ' and never treated as a class id.
                If keyPath.ToLower.EndsWith(ResourceText.dwi()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.dwj(), ResourceText.eib())
                        Else
                            If PathUtilities.mb(value) = False Then ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.eob(), ResourceText.eib())
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If keyPath.ToLower.EndsWith(ResourceText.ªΈ()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.ªΉ(), ResourceText.eib())
                        Else
                            If PathUtilities.mb(value) = False Then ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.ªΊ(), ResourceText.eib())
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If keyPath.ToLower.EndsWith(ResourceText.ªΌ()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.ªΎ(), ResourceText.eib())
                        Else
                            If PathUtilities.mb(value) = False Then
                                ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.ªΏ(), ResourceText.eib())
                            End If
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' Like the enn rule, only wrapped class ids are resolved; other values are
                ' accepted as they are.
                If keyPath.ToLower.EndsWith(ResourceText.ªΐ()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.ªΑ(), ResourceText.eib())
                        Else
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) AndAlso ClassIdExists(value) = False Then
                                ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.ªΒ(), ResourceText.eib())
                            End If
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' Same branching as the ent value check, but the finding is filed against the full
                ' keyPath and uses ªΕ for both the id failure and the path failure.
                If keyPath.ToLower.EndsWith(ResourceText.ªΓ()) Then
                    Try
                        Dim value As String = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.ªΔ(), ResourceText.eib())
                        Else
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) Then
                                If ClassIdExists(value) = False Then
                                    ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.ªΕ(), ResourceText.eib())
                                End If
                            Else
                                If PathUtilities.mb(value) = False Then
                                    ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.ªΕ(), ResourceText.eib())
                                End If
                            End If
                        End If
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Depth-first, pre-order walk: each child is checked before its own children are visited,
        ''' so findings appear parent first. Recursion depth equals the depth of the registry
        ''' subtree.
        ''' </summary>
        Private Sub ScanKeyTree(ByVal keyName As String, ByVal keyPath As String)
            Dim subKeyName As String

            Try
                Dim arr_key_names As String()
                ' The key is closed before recursing, so no handle stays open while the subtree
                ' below is walked. If the key can't be opened, the exception is reported and this
                ' subtree is skipped.
                Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                    arr_key_names = key.GetSubKeyNames()
                End Using
                Dim i As Integer = 0

                Do While i < arr_key_names.Length
                    subKeyName = arr_key_names(i)

                    Try
                        ' Each child is guarded separately, so an exception in one child's check
                        ' or subtree is reported and the loop continues with the next sibling.
                        CheckKey(keyName, keyPath & ResourceText.bzn() & subKeyName)
                        ScanKeyTree(keyName, keyPath & ResourceText.bzn() & subKeyName)
                        ThrowIfStopped()
                    Catch ex As AbortSignal : Throw
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try

                    i += 1
                Loop

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Two suffix rules for paths under the ªΜ branch; values not wrapped in dwo and dwp are
        ''' never reported by either rule.
        ''' </summary>
        Private Sub CheckClassKey(ByVal keyPath As String)
            Dim value As String

            Try
                If keyPath.ToLower.EndsWith(ResourceText.enn()) Then
                    Try
                        value = ReadDefaultValue(keyPath)

                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.eno(), ResourceText.eib())
                        Else
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) Then
                                Try
                                    ' The id is looked up only under the enp prefix. This is
                                    ' narrower than ClassIdExists, which also accepts dxd, ªΜ and
                                    ' the ªΞ entry.
                                    If Not KeyExists(ResourceText.enp() & value) Then ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.enq(), ResourceText.eib())
                                Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                                End Try
                            End If
                        End If
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If keyPath.ToLower.EndsWith(ResourceText.enr()) Then
                    Try
                        value = ReadDefaultValue(keyPath)

                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.ens(), ResourceText.eib())
                        Else
                            ' This rule uses the full ClassIdExists test instead.
                            If value.StartsWith(ResourceText.dwo()) AndAlso value.EndsWith(ResourceText.dwp()) AndAlso ClassIdExists(value) = False Then
                                ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.ªµ(), ResourceText.eib())
                            End If
                        End If
                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Same walk order as ScanKeyTree, but without a per-child try. CheckClassKey and the
        ''' recursive call report their own non-abort exceptions, so siblings are still visited
        ''' after a failing child.
        ''' </summary>
        Private Sub ScanClassKeyTree(ByVal keyPath As String)
            Try
                Try
                    Dim arr_key_names As String()
                    Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                        arr_key_names = key.GetSubKeyNames()
                    End Using
                    Dim i As Integer = 0

                    Do While i < arr_key_names.Length
                        ' Each child is checked, then descended into, before ThrowIfStopped runs
                        ' and the loop moves to the next sibling.
                        CheckClassKey(keyPath & ResourceText.bzn() & arr_key_names(i))
                        ScanClassKeyTree(keyPath & ResourceText.bzn() & arr_key_names(i))
                        ThrowIfStopped()
                        i += 1
                    Loop

                Catch ex As AbortSignal : Throw
                Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                End Try

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Two suffix rules for paths under the enp branch; both treat the value as a path for
        ''' PathUtilities.mb and never as a class id.
        ''' </summary>
        Private Sub CheckServerKey(ByVal keyPath As String)
            Dim value As String

            Try
                If keyPath.ToLower.EndsWith(ResourceText.eni()) Then
                    Try
                        value = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.enj(), ResourceText.eib())
                        Else
                            ' When the last path segment is a single character, the check uses its
                            ' parent instead. For a value of C:\Tools\app\x, GetFileName gives x
                            ' (length 1), so C:\Tools\app is what PathUtilities.mb receives. A
                            ' value ending in a separator has an empty file name and is used
                            ' unchanged.
                            If IO.Path.GetFileName(value).Length = 1 Then value = IO.Path.GetDirectoryName(value)
                            If PathUtilities.mb(value) = False Then ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.enk(), ResourceText.eib())
                        End If

                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' This rule applies PathUtilities.mb to the value exactly as read, without
                ' trimming a final segment.
                If keyPath.ToLower.EndsWith(ResourceText.ªª()) Then
                    Try
                        value = ReadDefaultValue(keyPath)
                        If value = ResourceText.bxu() Then
                            ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.enl(), ResourceText.eib())
                        Else
                            If PathUtilities.mb(value) = False Then ReportFindingWithDetail(ResourceText.cpi(), keyPath, ResourceText.bxu(), value, ResourceText.enm(), ResourceText.eib())
                        End If

                    Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Same depth-first order as ScanClassKeyTree. CheckServerKey reports its own exceptions,
        ''' so a failing check does not stop the siblings.
        ''' </summary>
        Private Sub ScanServerKeyTree(ByVal keyPath As String)
            Try
                Dim arr_key_names As String()
                Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath, False)
                    arr_key_names = key.GetSubKeyNames()
                End Using
                Dim i As Integer = 0

                Do While i < arr_key_names.Length
                    ' The full path of the child is built with the bzn separator both for the
                    ' check and for the recursive call, so both see the same key.
                    CheckServerKey(keyPath & ResourceText.bzn() & arr_key_names(i))
                    ScanServerKeyTree(keyPath & ResourceText.bzn() & arr_key_names(i))
                    ThrowIfStopped()
                    i += 1
                Loop

            Catch ex As AbortSignal : Throw
            Catch ex As Exception : ErrorReporter.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Override of RegistryScanBase.StartScan. The whole scan is the three passes of
        ''' ScanClassRoots, and an AbortSignal raised in them reaches the caller.
        ''' </summary>
        Protected Overrides Sub StartScan()
            Me.ScanClassRoots()
        End Sub
    End Class

End Namespace
