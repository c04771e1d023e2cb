' Scans the registry for entries to report, and deletes or applies items the user has selected.
' RegistryScanner3.StartScan walks HKEY_CLASSES_ROOT first and then parts of HKEY_CURRENT_USER,
' recursing depth-first through subkeys. Each finding goes to AddResult with a hive label, path,
' value name, value data and reason string. The walk methods share the fields rp and rr and three
' Boolean flags, so each top-level key resets its flag before its walk and reads it afterwards.
' Handlers rethrow ScanCancelException so a cancel unwinds the whole scan, while other exceptions
' are logged and the walk goes on; ItemRemover deletes checked items and FixLinkGroup runs link
' actions.
Imports NorlaRia.Base
Imports Microsoft.Win32

Namespace RegistryCleanup
    Partial Friend Class RegistryScanner3
        Inherits RegistryScannerBase

        ''' <summary>
        ''' Reports whether HKEY_CLASSES_ROOT has a key named bmp() followed by the given value; the
        ''' caller treats False as a dangling reference, so a logged failure here also produces a
        ''' result.
        ''' </summary>
        Private Function scanMuiCache(ByVal keyPath As String) As Boolean
            Try
                If Not ClassesKeyExists(ResourceStrings.bmp() & keyPath) Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Using on a Nothing key is allowed in VB and skips Dispose, so a missing key simply
        ''' yields False and an existing key is closed before returning.
        ''' </summary>
        Private Function ClassesKeyExists(ByVal keyPath As String) As Boolean
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                Return key IsNot Nothing
            End Using
        End Function

        ''' <summary>
        ''' A missing key leaves key as Nothing, so GetSubKeyNames throws; each caller wraps this
        ''' call in a handler that logs it and skips that branch.
        ''' </summary>
        Private Function GetClassesSubKeyNames(ByVal keyPath As String) As String()
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                Return key.GetSubKeyNames()
            End Using
        End Function

        ''' <summary>
        ''' Reads the value named bkp() and falls back to bkp() itself, so callers can compare the
        ''' result with bkp() to detect a key that has no such value.
        ''' </summary>
        Private Function GetClassesDefaultValue(ByVal keyPath As String) As String
            Using key As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyPath)
                Return CStr(key.GetValue(ResourceStrings.bkp(), ResourceStrings.bkp()))
            End Using
        End Function

        ''' <summary>
        ''' Scans the string values of one HKEY_CLASSES_ROOT key, sets classes_contains_values when
        ''' any is found, and reports those that ExclusionRules.ky accepts.
        ''' </summary>
        Private Sub scanClassesSubKey(ByVal keyPath As String)
            MyBase.GetTipLabel().Text = ResourceStrings.blt() & keyPath
            MyBase.GetTipLabel().Refresh()
            MyBase.ThrowIfCancelled()

            Try
                ' rp is a shared field that other walk methods also reopen, so it is assigned here
                ' and closed in the Finally below rather than held across calls.
                Me.rp = Registry.ClassesRoot.OpenSubKey(keyPath)
                For Each valName As String In Me.rp.GetValueNames()
                    ' rr is reset for every value so that a non-string value, or one whose read
                    ' fails, stays at the bkp() sentinel and neither sets the flag nor is
                    ' reported.
                    Me.rr = ResourceStrings.bkp()
                    Try
                        If Me.rp.GetValueKind(valName) = RegistryValueKind.String Then
                            Me.rr = CStr(Me.rp.GetValue(valName, ResourceStrings.bkp()))
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    End Try
                    If (Me.rr <> ResourceStrings.bkp()) Then
                        ' The flag is never cleared here; ScanClassesRoot sets it False before a
                        ' walk, so after the walk it is True if any key in the subtree held a
                        ' string value.
                        Me.classes_contains_values = True
                        If ExclusionRules.ky(Me.rr) Then
                            MyBase.AddResult(ResourceStrings.bll(), keyPath, valName, Me.rr, ResourceStrings.bmt())
                        End If
                    End If
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            Finally
                If Me.rp IsNot Nothing Then Me.rp.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Depth-first walk. For path A with children x and y, it scans A+bkk()+x, then every key
        ''' below it, then A+bkk()+y, checking for cancellation after each child's subtree.
        ''' </summary>
        Private Sub scanClassesSubKeys(ByVal keyPath As String)
            Try
                For Each subKey As String In GetClassesSubKeyNames(keyPath)
                    scanClassesSubKey(keyPath & ResourceStrings.bkk() & subKey)
                    scanClassesSubKeys(keyPath & ResourceStrings.bkk() & subKey)
                    MyBase.ThrowIfCancelled()
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Overwrites the shared flag on each key, which scanCurrentUserSubKeys reads before
        ''' visiting the next child.
        ''' </summary>
        Private Sub scanCurrentUserSubkey(ByVal keyPath As String)
            Me.current_user_contains_only_default_values = MyBase.HasOnlyDefaultValue(Registry.CurrentUser, keyPath)
        End Sub

        ''' <summary>
        ''' The walk only examines a child while current_user_contains_only_default_values is True
        ''' on entry. The first key holding more than a default value clears it, after which every
        ''' level exits at its next loop check.
        ''' </summary>
        Private Sub scanCurrentUserSubKeys(ByVal currentUserSubKeys As String)
            Try
                ' A missing key makes OpenSubKey return Nothing, and the resulting exception is
                ' logged by the handler below.
                For Each subKey As String In Registry.CurrentUser.OpenSubKey(currentUserSubKeys).GetSubKeyNames()
                    If Not Me.current_user_contains_only_default_values Then
                        Exit Sub
                    End If
                    scanCurrentUserSubkey(currentUserSubKeys & ResourceStrings.bkk() & subKey)
                    scanCurrentUserSubKeys(currentUserSubKeys & ResourceStrings.bkk() & subKey)
                    MyBase.ThrowIfCancelled()
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Checks one HKEY_CLASSES_ROOT key against several path-suffix rules, then scans its
        ''' string values as scanClassesSubKey does but records them in classes_contains_values_2
        ''' and reports them under reason bms().
        ''' </summary>
        Private Sub scanClassesSubKey_2(ByVal keyPath As String)
            MyBase.GetTipLabel().Text = ResourceStrings.blt() & keyPath
            MyBase.GetTipLabel().Refresh()
            MyBase.ThrowIfCancelled()

            Try
                ' Starts at the sentinel, so if reading the default value fails, the key is
                ' treated as having none.
                Dim keyValue As String = ResourceStrings.bkp()
                Try
                    keyValue = GetClassesDefaultValue(keyPath)
                Catch ex As Exception
                    MessageForm.LogException(ex)
                End Try

                Try
                    ' Each suffix test lowercases the path and runs as an independent If, so a
                    ' path matching more than one suffix can produce more than one result.
                    If keyPath.ToLower().EndsWith(ResourceStrings.blu()) AndAlso keyValue = ResourceStrings.bkp() Then
                        MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.blv())
                    End If

                    If keyPath.ToLower().EndsWith(ResourceStrings.blw()) AndAlso keyValue = ResourceStrings.bkp() Then
                        MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.blx())
                    End If

                    If keyPath.ToLower().EndsWith(ResourceStrings.bly()) Then
                        If keyValue = ResourceStrings.bkp() Then
                            MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.blz())
                        ElseIf keyValue.StartsWith(ResourceStrings.bma()) AndAlso keyValue.EndsWith(ResourceStrings.bmb()) AndAlso Not Me.scanMuiCache(keyValue) Then
                            MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bmc())
                        End If
                    End If

                    If keyPath.ToLower().EndsWith(ResourceStrings.bmd()) Then
                        If keyValue = ResourceStrings.bkp() Then
                            MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bme())
                        ElseIf Not ClassesKeyExists(keyValue) Then
                            MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), keyValue, ResourceStrings.bmf())
                        End If
                    End If

                    ' These four suffix rules report the key only when IsEmptyRegistryKey says it
                    ' is empty; each uses its own reason string.
                    If keyPath.ToLower().EndsWith(ResourceStrings.bmg()) AndAlso MyBase.IsEmptyRegistryKey(Registry.ClassesRoot, keyPath) Then
                        MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bmh())
                    End If

                    If keyPath.ToLower().EndsWith(ResourceStrings.bmi()) AndAlso MyBase.IsEmptyRegistryKey(Registry.ClassesRoot, keyPath) Then
                        MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bmj())
                    End If

                    If keyPath.ToLower().EndsWith(ResourceStrings.bmk()) AndAlso MyBase.IsEmptyRegistryKey(Registry.ClassesRoot, keyPath) Then
                        MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bml())
                    End If

                    If keyPath.ToLower().EndsWith(ResourceStrings.bmm()) AndAlso MyBase.IsEmptyRegistryKey(Registry.ClassesRoot, keyPath) Then
                        MyBase.AddResult(ResourceStrings.bll(), keyPath, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bmn())
                    End If

                    ' Children whose names match the bma()...bmb() pattern are checked directly
                    ' under bmp(). Other children are checked by their default value, which must
                    ' be present and, when it matches the pattern, must exist under bmp().
                    If keyPath.ToLower().EndsWith(ResourceStrings.bmo()) Then
                        For Each subKey As String In GetClassesSubKeyNames(keyPath)
                            If subKey.StartsWith(ResourceStrings.bma()) AndAlso subKey.EndsWith(ResourceStrings.bmb()) Then
                                If Not ClassesKeyExists(ResourceStrings.bmp() & subKey) Then
                                    MyBase.AddResult(ResourceStrings.bll(), keyPath & ResourceStrings.bkk() & subKey, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bmq())
                                End If
                            Else
                                ' keyValue is reused per child here, which is safe because all
                                ' earlier rules that read it have already run.
                                keyValue = GetClassesDefaultValue(keyPath & ResourceStrings.bkk() & subKey)

                                If keyValue = ResourceStrings.bkp() Then
                                    MyBase.AddResult(ResourceStrings.bll(), keyPath & ResourceStrings.bkk() & subKey, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bmq())
                                ElseIf keyValue.StartsWith(ResourceStrings.bma()) AndAlso keyValue.EndsWith(ResourceStrings.bmb()) AndAlso Not ClassesKeyExists(ResourceStrings.bmp() & keyValue) Then
                                    MyBase.AddResult(ResourceStrings.bll(), keyPath & ResourceStrings.bkk() & subKey, ResourceStrings.bkp(), keyValue, ResourceStrings.bmr())
                                End If
                            End If
                        Next
                    End If
                Catch ex As ScanCancelException
                    Throw
                Catch ex As Exception
                    MessageForm.LogException(ex)
                End Try

                ' Reopened after the rule checks because a failure above is caught separately and
                ' must not skip the value scan.
                Me.rp = Registry.ClassesRoot.OpenSubKey(keyPath)
                For Each valName As String In Me.rp.GetValueNames()
                    Me.rr = ResourceStrings.bkp()
                    Try
                        If Me.rp.GetValueKind(valName) = RegistryValueKind.String Then
                            Me.rr = CStr(Me.rp.GetValue(valName, ResourceStrings.bkp()))
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    End Try
                    If (Me.rr <> ResourceStrings.bkp()) Then
                        Me.classes_contains_values_2 = True
                        If ExclusionRules.ky(Me.rr) Then
                            MyBase.AddResult(ResourceStrings.bll(), keyPath, valName, Me.rr, ResourceStrings.bms())
                        End If
                    End If
                Next

            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            Finally
                If Me.rp IsNot Nothing Then Me.rp.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Same depth-first order as scanClassesSubKeys, but each key goes through the suffix rules
        ''' of scanClassesSubKey_2.
        ''' </summary>
        Private Sub scanClassesSubKeys_2(ByVal clssKeyPath As String)
            Try
                For Each subKey As String In GetClassesSubKeyNames(clssKeyPath)
                    scanClassesSubKey_2(clssKeyPath & ResourceStrings.bkk() & subKey)
                    scanClassesSubKeys_2(clssKeyPath & ResourceStrings.bkk() & subKey)
                    MyBase.ThrowIfCancelled()
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs the HKEY_CLASSES_ROOT pass before the user-key pass; a ScanCancelException from the
        ''' first stops the second from starting.
        ''' </summary>
        Protected Overrides Sub StartScan()
            Me.ScanClassesRoot()
            Me.ScanUserKeys()
        End Sub

        ''' <summary>
        ''' Covers every top-level HKEY_CLASSES_ROOT key except eight excluded names, then checks
        ''' the children of the current-user key named by bks() for keys that hold nothing beyond a
        ''' default value.
        ''' </summary>
        Public Sub ScanClassesRoot()
            MyBase.GetTipLabel().Text = ResourceStrings.blb()
            MyBase.GetTipLabel().Refresh()
            MyBase.ThrowIfCancelled()
            Try
                For Each rq In Registry.ClassesRoot.GetSubKeyNames()
                    Try
                        ' The lowercased name is compared with each excluded string, and the key
                        ' is skipped if any comparison matches.
                        If rq.ToLower() <> ResourceStrings.blc() AndAlso rq.ToLower() <> ResourceStrings.bld() AndAlso rq.ToLower() <> ResourceStrings.ble() AndAlso rq.ToLower() <> ResourceStrings.blf() AndAlso rq.ToLower() <> ResourceStrings.blg() AndAlso rq.ToLower() <> ResourceStrings.blh() AndAlso rq.ToLower() <> ResourceStrings.bli() AndAlso rq.ToLower() <> ResourceStrings.blj() Then

                            MyBase.GetTipLabel().Text = ResourceStrings.blk() & rq
                            MyBase.GetTipLabel().Refresh()
                            MyBase.ThrowIfCancelled()

                            ' An empty key is reported at once and not walked; otherwise the bln()
                            ' prefix picks one of two checks.
                            If MyBase.IsEmptyRegistryKey(Registry.ClassesRoot, rq) Then
                                MyBase.AddResult(ResourceStrings.bll(), rq, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.blm())
                            ElseIf rq.StartsWith(ResourceStrings.bln()) Then
                                Me.rp = Registry.ClassesRoot.OpenSubKey(rq)
                                ' With a default value present, that value must name an existing
                                ' HKEY_CLASSES_ROOT key. Only a key without one has its whole
                                ' subtree scanned for string values.
                                If Me.rp.GetValue(ResourceStrings.bkp(), ResourceStrings.bkp()) <> ResourceStrings.bkp() Then
                                    If Not ClassesKeyExists(CStr(Me.rp.GetValue(ResourceStrings.bkp(), ResourceStrings.bkp()))) Then
                                        MyBase.AddResult(ResourceStrings.bll(), rq, ResourceStrings.bkp(), CStr(Me.rp.GetValue(ResourceStrings.bkp(), ResourceStrings.bkp())), ResourceStrings.bky())
                                    End If
                                Else
                                    ' The flag is cleared before the walk so that, after it, False
                                    ' means no string value existed anywhere in this key or below
                                    ' it, which is then reported under blo().
                                    Me.classes_contains_values = False
                                    Me.scanClassesSubKey(rq)
                                    Me.scanClassesSubKeys(rq)
                                    If Not Me.classes_contains_values Then
                                        MyBase.AddResult(ResourceStrings.bll(), rq, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.blo())
                                    End If
                                End If
                            Else
                                ' Same pattern for the other keys: reset, walk with the suffix
                                ' rules, and report under blp() if the subtree held no string
                                ' values.
                                Me.classes_contains_values_2 = False
                                Me.scanClassesSubKey_2(rq)
                                Me.scanClassesSubKeys_2(rq)
                                If Not Me.classes_contains_values_2 Then
                                    MyBase.AddResult(ResourceStrings.bll(), rq, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.blp())
                                End If
                            End If
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    End Try
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            End Try

            MyBase.GetTipLabel().Text = ResourceStrings.blq()
            MyBase.GetTipLabel().Refresh()
            MyBase.ThrowIfCancelled()
            Try
                ' Child names come from bks(), but each child's full path is built as bku()
                ' followed by its name.
                For Each rq In Registry.CurrentUser.OpenSubKey(ResourceStrings.bks()).GetSubKeyNames()
                    Try
                        MyBase.GetTipLabel().Text = ResourceStrings.blr() & rq
                        MyBase.GetTipLabel().Refresh()
                        MyBase.ThrowIfCancelled()

                        If MyBase.IsEmptyRegistryKey(Registry.CurrentUser, ResourceStrings.bku() & rq) Then
                            MyBase.AddResult(ResourceStrings.bkx(), ResourceStrings.bku() & rq, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bls())
                        ElseIf MyBase.HasOnlyDefaultValue(Registry.CurrentUser, ResourceStrings.bku() & rq) Then
                            Me.scanCurrentUserSubKeys(ResourceStrings.bku() & rq)
                            If Me.current_user_contains_only_default_values Then
                                MyBase.AddResult(ResourceStrings.bkx(), ResourceStrings.bku() & rq, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bls())
                            End If
                            ' Restored to True after each key so the next key's walk starts able
                            ' to examine children.
                            Me.current_user_contains_only_default_values = True
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    End Try
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' For each child of the bks() key, checks two subkeys, bkv() and bla(), and reports any
        ''' value whose reference cannot be found under HKEY_CLASSES_ROOT. A child where neither
        ''' subkey holds more than a default value is reported as a whole.
        ''' </summary>
        Public Sub ScanUserKeys()
            MyBase.GetTipLabel().Text = ResourceStrings.bkr()
            MyBase.GetTipLabel().Refresh()
            MyBase.ThrowIfCancelled()

            Try
                Me.rp = Registry.CurrentUser.OpenSubKey(ResourceStrings.bks())
                For Each rq In Me.rp.GetSubKeyNames()
                    ' The two flags are per child. For example, a missing bkv() subkey and a bla()
                    ' subkey with only a default value leave both False, and the child key itself
                    ' is reported.
                    Dim userKey As RegistryKey = Nothing
                    Dim hasFirstSubKey As Boolean = False
                    Dim hasSecondSubKey As Boolean = False
                    MyBase.GetTipLabel().Text = ResourceStrings.bkt() & rq
                    MyBase.GetTipLabel().Refresh()
                    MyBase.ThrowIfCancelled()

                    Try
                        userKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.bku() & rq & ResourceStrings.bkv())
                        If userKey Is Nothing Then
                            hasFirstSubKey = False
                        ElseIf MyBase.HasOnlyDefaultValue(Registry.CurrentUser, ResourceStrings.bku() & rq & ResourceStrings.bkv()) Then
                            hasFirstSubKey = False
                        Else
                            hasFirstSubKey = True
                            Dim keyValue As String
                            For Each valueName As String In userKey.GetValueNames()
                                Try
                                    ' Values named bkw() (compared in lowercase) are skipped. Any
                                    ' other value must be non-sentinel and must name a
                                    ' HKEY_CLASSES_ROOT key once prefixed with bkz().
                                    If valueName.ToLower() <> ResourceStrings.bkw() Then
                                        keyValue = CStr(userKey.GetValue(valueName, ResourceStrings.bkp()))
                                        If keyValue = ResourceStrings.bkp() Then
                                            MyBase.AddResult(ResourceStrings.bkx(), ResourceStrings.bku() & rq & ResourceStrings.bkv(), valueName, ResourceStrings.bkp(), ResourceStrings.bky())
                                        ElseIf Not ClassesKeyExists(ResourceStrings.bkz() & keyValue) Then
                                            MyBase.AddResult(ResourceStrings.bkx(), ResourceStrings.bku() & rq & ResourceStrings.bkv(), valueName, keyValue, ResourceStrings.bky())
                                        End If
                                    End If
                                Catch ex As ScanCancelException
                                    Throw
                                Catch ex As Exception
                                    MessageForm.LogException(ex)
                                End Try
                            Next
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    Finally
                        ' userKey is closed here before the same variable is reused for the bla()
                        ' subkey below.
                        If userKey IsNot Nothing Then userKey.Close()
                    End Try

                    Try
                        userKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.bku() & rq & ResourceStrings.bla())
                        If userKey Is Nothing Then
                            hasSecondSubKey = False
                        ElseIf MyBase.HasOnlyDefaultValue(Registry.CurrentUser, ResourceStrings.bku() & rq & ResourceStrings.bla()) Then
                            hasSecondSubKey = False
                        Else
                            hasSecondSubKey = True
                            For Each valueName As String In userKey.GetValueNames()
                                Try
                                    ' In this subkey the value names themselves, not their data,
                                    ' must be existing HKEY_CLASSES_ROOT keys.
                                    If Not ClassesKeyExists(valueName) Then
                                        MyBase.AddResult(ResourceStrings.bkx(), ResourceStrings.bku() & rq & ResourceStrings.bla(), valueName, ResourceStrings.bkp(), ResourceStrings.bky())
                                    End If
                                Catch ex As ScanCancelException
                                    Throw
                                Catch ex As Exception
                                    MessageForm.LogException(ex)
                                End Try
                            Next
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    Finally
                        If userKey IsNot Nothing Then userKey.Close()
                    End Try

                    If Not hasFirstSubKey AndAlso Not hasSecondSubKey Then
                        MyBase.AddResult(ResourceStrings.bkx(), ResourceStrings.bku() & rq, ResourceStrings.bkp(), ResourceStrings.bkp(), ResourceStrings.bky())
                    End If
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            Finally
                If Me.rp IsNot Nothing Then Me.rp.Close()
            End Try
        End Sub

        Public Sub New()
        End Sub
    End Class

    Partial Friend Class ItemRemover(Of T As {EventArgs, ICheckableItem})
        Inherits ScannerBase(Of T)

        ''' <summary>
        ''' Keeps a reference to the caller's list rather than a copy, so the Remove calls in Scan
        ''' change the caller's list too.
        ''' </summary>
        Public Sub New( _
            ByVal conditions As List(Of T))

            Me.conditions = conditions

            MyBase.ri = False
        End Sub

        ''' <summary>
        ''' Processes the whole list through Scan.
        ''' </summary>
        Protected Overrides Sub StartScan()
            Me.Scan()
        End Sub

        Private Sub Scan()
            Try
                ' Iterates over an array snapshot because removing items from a List(Of T) while
                ' enumerating it would make its enumerator throw.
                Dim conditions2 As T() = New T(Me.conditions.Count - 1) {}
                Me.conditions.CopyTo(conditions2)

                For Each rec As T In conditions2
                    ' Only checked items are deleted, and a failed delete is logged. Every visited
                    ' item, checked or not, is then removed from the list and raised as a result.
                    If rec.IsChecked Then
                        Try
                            rec.Delete()
                        Catch ex As ScanCancelException
                            Throw
                        Catch ex As Exception
                            MessageForm.LogException(ex)
                        End Try
                    End If
                    Me.conditions.Remove(rec)
                    MyBase.RaiseResultFound(rec)
                    ' Cancellation is checked after each item, so a cancel leaves only the
                    ' unvisited items in the list. For example, with three items, cancelling after
                    ' the first leaves two.
                    MyBase.ThrowIfCancelled()
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            End Try
        End Sub
    End Class

    Partial Friend Class FixLinkGroup
        Inherits ActionLinkBase

        ''' <summary>
        ''' Stores the links passed in, in the order given, which is the order ApplyFixes runs them.
        ''' </summary>
        Public Sub New(ByVal ParamArray links As TweakLink())
            Me.links = links
        End Sub

        Public Function GetTitle() As String
            Return ResourceStrings.cyo()
        End Function

        ''' <summary>
        ''' Runs each link's action, recolours the link with DONE_LINK_COLOR, and calls
        ''' Application.DoEvents so the colour change can repaint before the next action starts.
        ''' </summary>
        Public Sub ApplyFixes()
            For Each link As TweakLink In Me.links
                link.adk()._8()
                link.LinkColor = CONSTS.DONE_LINK_COLOR
                Application.DoEvents()
            Next
        End Sub

        Public Function GetDescription() As String
            Return ResourceStrings.cyn()
        End Function
    End Class
End Namespace
