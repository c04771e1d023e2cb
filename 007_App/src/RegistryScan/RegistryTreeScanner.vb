' Checks registry keys and records each finding through AddResult. ScanClassesRoot walks every
' top-level HKEY_CLASSES_ROOT key outside a skip list and then the subkeys of one
' HKEY_CURRENT_USER branch. ScanUserRoot checks two named child keys under each subkey of that
' branch. The recursive helpers go depth first, joining names with Strings2.bhb, and report back
' through listAffected, keyAffected and hkcuAffected, which callers reset before a walk and read
' after it. CheckRunning is called between steps, and every handler rethrows ControlFlowException
' so it leaves the whole scan, while other exceptions are logged and the scan moves on.
Imports Microsoft.Win32

Namespace RegistryScan

    Class RegistryTreeScanner
        Inherits ScanBase

        ''' <summary>
        ''' Starts True because checkSubKeysHKCU tests it before it has visited anything.
        ''' isAffectedListHKCU overwrites it for each visited key, and ScanClassesRoot sets it back
        ''' to True after each use.
        ''' </summary>
        Private hkcuAffected As Boolean = True
        ''' <summary>
        ''' Set True by isAffectedList when any key it reads holds a string value whose data differs
        ''' from Strings2.bhd. ScanClassesRoot clears it before a walk and reports the top key if it
        ''' is still False afterward.
        ''' </summary>
        Private listAffected As Boolean
        ''' <summary>
        ''' Same role as listAffected, but set by isAffected during a checkSubKeys2 walk.
        ''' </summary>
        Private keyAffected As Boolean

#Region " Methods "
        ''' <summary>
        ''' True only when HKCR has a subkey named Strings2.bqo followed by keyname. A failed open
        ''' is logged and counts as False.
        ''' </summary>
        Private Function isValidKey(ByVal keyname As String) As Boolean
            Try
                Using idKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(Strings2.bqo + keyname)
                    Return idKey IsNot Nothing
                End Using
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Opens HKCR\keyname into the shared key field and inspects every value. If the key is
        ''' missing, GetValueNames is called on Nothing; that error is logged, and the Finally
        ''' closes whatever was opened.
        ''' </summary>
        Private Sub isAffectedList(ByVal keyname As String)

            GetStatusLabel().Text = Strings2.czd + keyname
            GetStatusLabel().Refresh()
            CheckRunning()
            Try
                key = Registry.ClassesRoot.OpenSubKey(keyname)
                For Each v As String In key.GetValueNames()
                    ' Reset for each value. A non-string value or a failed read then leaves the
                    ' sentinel and is skipped, instead of reusing the previous value's data.
                    defString = Strings2.bhd
                    Try
                        If key.GetValueKind(v) = RegistryValueKind.String Then
                            defString = key.GetValue(v, Strings2.bhd)
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.OnDebug(ex)
                    End Try

                    If Not defString = Strings2.bhd Then

                        ' The flag is set for every non-sentinel string value, whether or not it
                        ' passes the executable check. Only values that pass are reported, with
                        ' reason Strings2.czx.
                        listAffected = True
                        If PathChecker.IsExecutable(defString) Then
                            AddResult(Strings2.bpx, keyname, v, defString, Strings2.czx)
                        End If

                    End If
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            Finally
                If key IsNot Nothing Then key.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Walks depth first: each child is checked with isAffectedList before its own children.
        ''' For A with child B and grandchild C, the order is A+bhb+B, then A+bhb+B+bhb+C. The top
        ''' key itself is not checked here; ScanClassesRoot checks it first. A key that cannot be
        ''' opened ends that branch through the logged exception.
        ''' </summary>
        Private Sub checkSubKeys(ByVal keyname As String)
            Try
                Using subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyname)
                    For Each k As String In subKey.GetSubKeyNames
                        isAffectedList(keyname + Strings2.bhb + k)
                        checkSubKeys(keyname + Strings2.bhb + k)
                        CheckRunning()
                    Next
                End Using
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Overwrites instead of combining: hkcuAffected becomes the HasNoValues result for the key
        ''' just visited.
        ''' </summary>
        Private Sub isAffectedListHKCU(ByVal keyname As String)
            hkcuAffected = HasNoValues(Registry.CurrentUser, keyname)
        End Sub

        ''' <summary>
        ''' Walks depth first and stops at the first key that has values. Example: children X with
        ''' no values, Y with values, then Z. X leaves the flag True, Y sets it False, and the loop
        ''' exits before Z. The flag is tested before each child, so a False set deep in the
        ''' recursion also ends every enclosing loop. The flag ends True only if every visited key
        ''' had no values.
        ''' </summary>
        Private Sub checkSubKeysHKCU(ByVal keyname As String)
            Dim keyName2 As String
            Try
                For Each key2 As String In Registry.CurrentUser.OpenSubKey(keyname).GetSubKeyNames
                    If hkcuAffected Then
                        keyName2 = keyname + Strings2.bhb + key2
                        isAffectedListHKCU(keyName2)
                        checkSubKeysHKCU(keyName2)
                        CheckRunning()
                    Else
                        Exit Sub
                    End If
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try
        End Sub

        ''' <summary>
        ''' First reads the value Strings2.bhd of HKCR\keyname into str; str keeps the sentinel if
        ''' the key or value is missing. Next it applies suffix rules to the lowercased key name.
        ''' Last it scans every value like isAffectedList, but sets keyAffected and reports
        ''' executables with reason Strings2.dei.
        ''' </summary>
        Private Sub isAffected(ByVal keyname As String)

            GetStatusLabel().Text = Strings2.czd + keyname
            GetStatusLabel().Refresh()
            CheckRunning()
            Try
                Dim s As String
                Dim str As String = Strings2.bhd
                Try
                    Using defaultKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyname)
                        str = defaultKey.GetValue(Strings2.bhd, Strings2.bhd)
                    End Using
                Catch ex As Exception
                    ErrorLogger.OnDebug(ex)
                End Try
                ' Each suffix rule is a separate If, so one name can trigger several of them. The
                ' name is lowercased before comparing, so only lowercase suffix constants can
                ' match. An exception in one rule skips the rules after it, but the value scan
                ' after this Try still runs.
                Try
                    If keyname.ToLower.EndsWith(Strings2.bqw) Then
                        If str = Strings2.bhd Then
                            s = Strings2.bpx
                            AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.bqx)
                        End If
                    End If

                    If keyname.ToLower.EndsWith(Strings2.cze) Then
                        If str = Strings2.bhd Then
                            s = Strings2.bpx
                            AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czf)
                        End If
                    End If

                    If keyname.ToLower.EndsWith(Strings2.czg) Then
                        If str = Strings2.bhd Then
                            s = Strings2.bpx
                            AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czh)
                        ElseIf str.StartsWith(Strings2.bqf) AndAlso str.EndsWith(Strings2.bqg) Then
                            If Not isValidKey(str) Then
                                s = Strings2.bpx
                                AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czi)
                            End If
                        End If
                    End If

                    If keyname.ToLower.EndsWith(Strings2.czj) Then
                        If str = Strings2.bhd Then
                            s = Strings2.bpx
                            AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czk)
                        Else
                            ' The value itself is used here as a top-level HKCR key name. If that
                            ' key is missing, the value is reported as the data.
                            If Registry.ClassesRoot.OpenSubKey(str) Is Nothing Then
                                s = Strings2.bpx
                                AddResult(s, keyname, Strings2.bhd, str, Strings2.czl)
                            End If
                        End If
                    End If

                    ' Each of these four rules reports the key only when IsEmptySubKey holds for
                    ' it, and each uses its own reason.
                    If keyname.ToLower.EndsWith(Strings2.czm) AndAlso IsEmptySubKey(Registry.ClassesRoot, keyname) Then
                        s = Strings2.bpx
                        AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czn)
                    End If

                    If keyname.ToLower.EndsWith(Strings2.czo) AndAlso IsEmptySubKey(Registry.ClassesRoot, keyname) Then
                        s = Strings2.bpx
                        AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czp)
                    End If

                    If keyname.ToLower.EndsWith(Strings2.czq) AndAlso IsEmptySubKey(Registry.ClassesRoot, keyname) Then
                        s = Strings2.bpx
                        AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czr)
                    End If

                    If keyname.ToLower.EndsWith(Strings2.czs) AndAlso IsEmptySubKey(Registry.ClassesRoot, keyname) Then
                        s = Strings2.bpx
                        AddResult(s, keyname, Strings2.bhd, Strings2.bhd, Strings2.czt)
                    End If

                    ' Checks each child of such a key. A child whose own name has the bqf...bqg
                    ' form must exist under Strings2.bqo. Any other child needs a non-sentinel
                    ' value Strings2.bhd, and if that value has the bqf...bqg form it must also
                    ' exist under Strings2.bqo. Failures report the child path with reason czv or
                    ' czw.
                    If keyname.ToLower.EndsWith(Strings2.czu) Then
                        For Each key2 As String In Registry.ClassesRoot.OpenSubKey(keyname).GetSubKeyNames
                            If key2.StartsWith(Strings2.bqf) AndAlso key2.EndsWith(Strings2.bqg) Then
                                If Registry.ClassesRoot.OpenSubKey(Strings2.bqo + key2) Is Nothing Then
                                    s = Strings2.bpx
                                    AddResult(s, keyname + Strings2.bhb + key2, Strings2.bhd, Strings2.bhd, Strings2.czv)
                                End If
                            Else
                                ' str is reused here, so the key's own value read earlier is
                                ' overwritten. A child that cannot be opened throws here, and that
                                ' ends this rule through the outer catch.
                                str = Registry.ClassesRoot.OpenSubKey(keyname + Strings2.bhb + key2).GetValue(Strings2.bhd, Strings2.bhd)
                                If str = Strings2.bhd Then
                                    s = Strings2.bpx
                                    AddResult(s, keyname + Strings2.bhb + key2, Strings2.bhd, Strings2.bhd, Strings2.czv)
                                ElseIf str.StartsWith(Strings2.bqf) AndAlso str.EndsWith(Strings2.bqg) Then
                                    If Registry.ClassesRoot.OpenSubKey(Strings2.bqo + str) Is Nothing Then
                                        s = Strings2.bpx
                                        AddResult(s, keyname + Strings2.bhb + key2, Strings2.bhd, str, Strings2.czw)
                                    End If
                                End If
                            End If
                        Next
                    End If

                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.OnDebug(ex)
                End Try
                ' The shared key field is reopened only after the rules above. The Finally closes
                ' it.
                key = Registry.ClassesRoot.OpenSubKey(keyname)
                For Each v As String In key.GetValueNames()
                    defString = Strings2.bhd
                    Try
                        If key.GetValueKind(v) = RegistryValueKind.String Then
                            defString = key.GetValue(v, Strings2.bhd)
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.OnDebug(ex)
                    End Try

                    If Not defString = Strings2.bhd Then
                        keyAffected = True
                        If PathChecker.IsExecutable(defString) Then
                            s = Strings2.bpx
                            AddResult(s, keyname, v, defString, Strings2.dei)
                        End If
                    End If
                Next

            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            Finally
                If key IsNot Nothing Then key.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same depth-first order as checkSubKeys, but sends each child through
        ''' isAffected, so every descendant also gets the suffix rules.
        ''' </summary>
        Private Sub checkSubKeys2(ByVal keyname As String)
            Try
                Using subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyname)
                    For Each k As String In subKey.GetSubKeyNames
                        isAffected(keyname + Strings2.bhb + k)
                        checkSubKeys2(keyname + Strings2.bhb + k)
                        CheckRunning()
                    Next
                End Using
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try
        End Sub
#End Region

#Region " Events "
        ''' <summary>
        ''' Runs the HKCR pass first, which also covers part of HKCU, and then ScanUserRoot.
        ''' </summary>
        Protected Overrides Sub StartScan()
            ScanClassesRoot()
            ScanUserRoot()
        End Sub

        ''' <summary>
        ''' Applies one of three checks to each top-level HKCR key, then checks the subkeys of
        ''' Strings2.cyh under HKCU for keys with no values. Results from the first part use section
        ''' Strings2.bpx; results from the second use Strings2.cia.
        ''' </summary>
        Public Sub ScanClassesRoot()
            GetStatusLabel().Text = Strings2.cyp
            GetStatusLabel().Refresh()
            CheckRunning()
            Dim s As String
            Try
                'HKCR first
                s = Strings2.bpx
                For Each currentKey In Registry.ClassesRoot.GetSubKeyNames()
                    Try
                        ' Eight names are skipped. currentKey is lowercased before comparing, so a
                        ' constant can exclude a key only if it is lowercase.
                        If Not currentKey.ToLower = Strings2.cyq AndAlso _
                        Not currentKey.ToLower = Strings2.cyr AndAlso _
                        Not currentKey.ToLower = Strings2.deh AndAlso _
                        Not currentKey.ToLower = Strings2.cys AndAlso _
                        Not currentKey.ToLower = Strings2.cyt AndAlso _
                        Not currentKey.ToLower = Strings2.cyu AndAlso _
                        Not currentKey.ToLower = Strings2.cku AndAlso _
                        Not currentKey.ToLower = Strings2.cyv Then
                            GetStatusLabel().Text = Strings2.cyw + currentKey
                            GetStatusLabel().Refresh()
                            CheckRunning()

                            ' Branch order: an empty key is reported at once. Names that start
                            ' with Strings2.cnb (case-sensitive) get the list checks. Every other
                            ' key gets the isAffected rules over its whole subtree.
                            If IsEmptySubKey(Registry.ClassesRoot, currentKey) Then
                                AddResult(s, currentKey, Strings2.bhd, Strings2.bhd, Strings2.cyx)
                            ElseIf currentKey.StartsWith(Strings2.cnb) Then
                                ' key is read before isAffectedList runs below, because that
                                ' helper reopens and closes the same shared field.
                                key = Registry.ClassesRoot.OpenSubKey(currentKey)
                                ' If the key has a non-sentinel value Strings2.bhd, that value
                                ' must name an existing HKCR key. Otherwise the key is reported
                                ' with reason cym and the value as data.
                                If (key.GetValue(Strings2.bhd, Strings2.bhd) <> Strings2.bhd) Then
                                    If Registry.ClassesRoot.OpenSubKey(key.GetValue(Strings2.bhd, Strings2.bhd)) Is Nothing Then
                                        AddResult(s, currentKey, Strings2.bhd, key.GetValue(Strings2.bhd, Strings2.bhd), Strings2.cym)
                                    End If

                                Else
                                    ' Cleared so the flag afterward tells whether this key or any
                                    ' descendant holds a non-sentinel string value. If none does,
                                    ' the key is reported with reason cyy.
                                    listAffected = False
                                    isAffectedList(currentKey)
                                    checkSubKeys(currentKey)
                                    If Not listAffected Then
                                        AddResult(s, currentKey, Strings2.bhd, Strings2.bhd, Strings2.cyy)
                                    End If

                                End If
                            Else

                                ' Same pattern with keyAffected. A subtree with no non-sentinel
                                ' string value anywhere is reported with reason cyz.
                                keyAffected = False
                                isAffected(currentKey)
                                checkSubKeys2(currentKey)
                                If Not keyAffected Then
                                    AddResult(s, currentKey, Strings2.bhd, Strings2.bhd, Strings2.cyz)
                                End If
                            End If

                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.OnDebug(ex)
                    End Try

                Next

            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try


            'Now Under HKCU
            GetStatusLabel().Text = Strings2.cza
            GetStatusLabel().Refresh()
            CheckRunning()
            Try
                ' Enumerates subkeys of Strings2.cyh but builds paths as Strings2.cyj plus the
                ' name. If the branch cannot be opened, the error is logged and this part ends.
                For Each currentKey In Registry.CurrentUser.OpenSubKey(Strings2.cyh).GetSubKeyNames()
                    Try
                        GetStatusLabel().Text = Strings2.czb + currentKey
                        GetStatusLabel().Refresh()
                        CheckRunning()
                        ' An empty key is reported directly. A key with no values of its own is
                        ' reported only if checkSubKeysHKCU finds that every descendant it visited
                        ' also has no values.
                        If IsEmptySubKey(Registry.CurrentUser, Strings2.cyj + currentKey) Then
                            AddResult(Strings2.cia, Strings2.cyj + currentKey, Strings2.bhd, Strings2.bhd, Strings2.czc)
                        ElseIf HasNoValues(Registry.CurrentUser, Strings2.cyj + currentKey) Then
                            checkSubKeysHKCU(Strings2.cyj + currentKey)
                            If hkcuAffected Then
                                AddResult(Strings2.cia, Strings2.cyj + currentKey, Strings2.bhd, Strings2.bhd, Strings2.czc)
                            End If
                            ' Reset for the next top key. The empty-key branch never runs the
                            ' walk, so the flag is already True there.
                            hkcuAffected = True
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.OnDebug(ex)
                    End Try

                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try

        End Sub


        ''' <summary>
        ''' For each subkey of HKCU\Strings2.cyh, checks two child keys, Strings2.cyk and
        ''' Strings2.cyo. A child counts only when it exists and has values. When neither counts,
        ''' the whole subkey is reported.
        ''' </summary>
        Public Sub ScanUserRoot()
            GetStatusLabel().Text = Strings2.cyg
            GetStatusLabel().Refresh()
            CheckRunning()
            Try
                'first check HKCU for ProgID
                key = Registry.CurrentUser.OpenSubKey(Strings2.cyh)
                For Each currentKey In key.GetSubKeyNames()
                    Dim sKey As RegistryKey
                    Dim keyManual As Boolean = False
                    Dim keyAuto As Boolean = False
                    GetStatusLabel().Text = Strings2.cyi + currentKey
                    GetStatusLabel().Refresh()
                    CheckRunning()
                    Try
                        sKey = Registry.CurrentUser.OpenSubKey(Strings2.cyj + currentKey + Strings2.cyk)
                        If sKey Is Nothing Then
                            keyManual = False
                        ElseIf HasNoValues(Registry.CurrentUser, Strings2.cyj + currentKey + Strings2.cyk) Then
                            keyManual = False
                        Else
                            ' keyManual becomes True as soon as the child has values, even if
                            ' every one of those values is then reported. Per-value results from
                            ' this child therefore stop the whole-key result below.
                            keyManual = True
                            Dim value As String
                            For Each v As String In sKey.GetValueNames()
                                Try
                                    ' Value names equal to Strings2.cyl (compared lowercased) are
                                    ' skipped. For every other value, the data must be
                                    ' non-sentinel and name an existing HKCR key under the prefix
                                    ' Strings2.cyn.
                                    If v.ToLower <> Strings2.cyl Then
                                        value = sKey.GetValue(v, Strings2.bhd) 'Perform Validation Check for Value
                                        If value = Strings2.bhd Then
                                            AddResult(Strings2.cia, Strings2.cyj + currentKey + Strings2.cyk, v, Strings2.bhd, Strings2.cym)
                                        ElseIf Registry.ClassesRoot.OpenSubKey(Strings2.cyn + value) Is Nothing Then
                                            AddResult(Strings2.cia, Strings2.cyj + currentKey + Strings2.cyk, v, value, Strings2.cym)
                                        End If
                                    End If
                                Catch ex As ControlFlowException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.OnDebug(ex)
                                End Try
                            Next
                        End If

                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.OnDebug(ex)
                    End Try

                    Try
                        ' For this child, each value name (not its data) must itself be an
                        ' existing HKCR key.
                        sKey = Registry.CurrentUser.OpenSubKey(Strings2.cyj + currentKey + Strings2.cyo)
                        If sKey Is Nothing Then
                            keyAuto = False
                        ElseIf HasNoValues(Registry.CurrentUser, Strings2.cyj + currentKey + Strings2.cyo) Then
                            keyAuto = False
                        Else
                            keyAuto = True
                            For Each v As String In sKey.GetValueNames()
                                Try
                                    If Registry.ClassesRoot.OpenSubKey(v) Is Nothing Then
                                        AddResult(Strings2.cia, Strings2.cyj + currentKey + Strings2.cyo, v, Strings2.bhd, Strings2.cym)
                                    End If
                                Catch ex As ControlFlowException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.OnDebug(ex)
                                End Try
                            Next

                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.OnDebug(ex)
                    End Try

                    ' Example: Strings2.cyk missing and Strings2.cyo with no values gives
                    ' keyManual = False and keyAuto = False, so the subkey path is reported with
                    ' reason cym.
                    If keyManual = False AndAlso keyAuto = False Then
                        AddResult(Strings2.cia, Strings2.cyj + currentKey, Strings2.bhd, Strings2.bhd, Strings2.cym)
                    End If

                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.OnDebug(ex)
            End Try

        End Sub
#End Region

#Region " Constructors "
        Sub New()

        End Sub
#End Region

    End Class

End Namespace
