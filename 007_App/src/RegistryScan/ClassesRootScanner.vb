' Scans HKEY_CLASSES_ROOT for entries whose default values point at classes-root keys that do not
' exist, or at paths that PathChecker.Vv flags, and reports each one through AddResult. StartScan
' runs ScanEntries, which takes three roots in turn. For every top-level subkey of a root, it
' starts a depth-first walk under a matching prefix, and each walk calls a Check method on every
' descendant path before recursing into it. The Check methods choose their tests by the
' lower-cased suffix of the path and read default values through the small read-only helpers in
' the Test region. CheckRunning is called between steps, and the catch blocks in the walks and in
' ScanEntries rethrow ControlFlowException while logging any other exception and moving on.
Namespace RegistryScan

    Friend Class ClassesRootScanner : Inherits ScanBase

#Region " CTor "

        Sub New()
            Me.oe = True
        End Sub

#End Region

#Region " Method "

#Region " Test "

        ''' <summary>
        ''' Returns True when the target equals Strings2.brt, or when the target joined to any of
        ''' the prefixes bqo, brs or bqh names an existing HKCR key. The prefixes are tried in that
        ''' order, and the first hit ends the lookups. These are the same three prefixes that
        ''' ScanEntries uses for its walks, so a target counts as present if it is registered under
        ''' any of them. A lookup error other than ControlFlowException is logged and leaves result
        ''' at False, so it is reported the same way as a missing target.
        ''' </summary>
        Private Function TargetExists(ByVal targerValue As String) As Boolean
            Dim result As Boolean = False

            Try

                ' This comparison happens before any registry access, so this exact value is
                ' accepted without a lookup.
                If targerValue = Strings2.brt() Then Return True

                If Not ClassesRootKeyExists(String.Concat(Strings2.bqo(), targerValue)) Then
                    If Not ClassesRootKeyExists(String.Concat(Strings2.brs(), targerValue)) Then
                        If Not ClassesRootKeyExists(String.Concat(Strings2.bqh(), targerValue)) Then
                            Return False
                        Else
                            result = True
                        End If
                    Else
                        result = True
                    End If
                Else
                    result = True
                End If

            Catch ex As ControlFlowException
                ' This is rethrown ahead of the general catch, so it is not logged and keeps
                ' unwinding to the caller. The same pattern is repeated throughout the file.
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Opens the path read-only under HKCR. VB's Using skips Dispose when the key is Nothing,
        ''' so a missing key simply yields False. If the key exists but cannot be opened, for
        ''' example for lack of permission, OpenSubKey throws to the caller instead.
        ''' </summary>
        Private Function ClassesRootKeyExists(ByVal path As String) As Boolean
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(path, False)
                Return k IsNot Nothing
            End Using
        End Function

        ''' <summary>
        ''' Reads the value named Strings2.bhd, and also uses bhd as the fallback when that value is
        ''' absent. Callers therefore compare the result with bhd, which treats an absent value and
        ''' a value equal to bhd alike. If the key does not open, k is Nothing and GetValue throws;
        ''' data that cannot convert to String also throws. Every caller wraps this call in a Try
        ''' and logs the failure.
        ''' </summary>
        Private Function ReadClassesRootDefault(ByVal path As String) As String
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(path, False)
                Return CType(k.GetValue(Strings2.bhd(), Strings2.bhd()), String)
            End Using
        End Function

        ''' <summary>
        ''' Lists only the direct subkey names. If the path does not open, k is Nothing and this
        ''' throws; the calling walk logs the error and that branch ends.
        ''' </summary>
        Private Function ReadClassesRootSubKeyNames(ByVal path As String) As String()
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(path, False)
                Return k.GetSubKeyNames()
            End Using
        End Function

#End Region

#Region " AppID "

        ''' <summary>
        ''' Runs three passes in a fixed order: the AppID pass, then the interface pass, then the
        ''' type lib pass. Each pass reads the subkey names of one HKCR root (Strings2.brm, bro or
        ''' brq). Each pass has its own outer Try, so a root that fails to open skips only that
        ''' pass. Each entry has its own inner Try, so one failing entry does not stop the rest. The
        ''' current name goes into oc and onto the status label before CheckRunning is called.
        ''' </summary>
        Private Sub ScanEntries()
            GetStatusLabel().Text = Strings2.brl()
            CheckRunning()
            Dim appIDs() As String
            Try
                ' OpenSubKey returns Nothing for a missing root. GetSubKeyNames then throws, and
                ' the outer catch below ends this pass only.
                appIDs = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Strings2.brm()).GetSubKeyNames()
                For Each Value As String In appIDs

                    oc = Value

                    GetStatusLabel().Text = String.Concat(Strings2.brn(), oc)
                    CheckRunning()

                    Try
                        ' The top-level name is passed unchanged as key, alongside the growing
                        ' path under prefix bqo. This lets the bqm case in CheckAppIdKey report
                        ' findings against the top-level entry instead of the descendant path.
                        WalkAppIdKeys(oc, String.Concat(Strings2.bqo(), oc))

                        CheckRunning()

                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try

            ' Interface Reg Strings
            Try
                appIDs = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Strings2.bro()).GetSubKeyNames()
                For Each Value As String In appIDs

                    oc = Value

                    GetStatusLabel().Text = String.Concat(Strings2.brp(), oc)
                    CheckRunning()

                    Try
                        ' The interface walk takes only the path under prefix bqh.
                        ' CheckInterfaceKey always reports the full descendant path.
                        WalkInterfaceKeys(String.Concat(Strings2.bqh(), oc))

                        CheckRunning()

                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try

            ' Type lib
            Try
                appIDs = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Strings2.brq()).GetSubKeyNames()
                For Each Value As String In appIDs

                    oc = Value

                    GetStatusLabel().Text = String.Concat(Strings2.brr(), oc)
                    CheckRunning()

                    Try
                        ' The type lib walk uses prefix brs, the same prefix that TargetExists
                        ' tries second.
                        WalkTypeLibKeys(String.Concat(Strings2.brs(), oc))

                        CheckRunning()

                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Applies one test block per Strings2 suffix to the lower-cased path. The blocks are
        ''' separate Ifs rather than ElseIf, so a path that matches several suffixes gets every
        ''' matching test. Because only the path is lowered, a suffix containing upper-case letters
        ''' could never match. In most blocks the default value decides the case: a value equal to
        ''' bhd is reported as missing, and a value starting with bqf and ending with bqg is looked
        ''' up with TargetExists. Each block has its own Try, so a failure in one block still lets
        ''' the later ones run.
        ''' </summary>
        Private Sub CheckAppIdKey(ByVal key As String, ByVal value As String)
            Try
                Dim pathString As String

                If value.ToLower.EndsWith(Strings2.bqm()) Then
                    ' Only this block also reports an empty subkey, and it does so before reading
                    ' the default value.
                    If Me.IsEmptySubKey(Microsoft.Win32.Registry.ClassesRoot, value) Then AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqn(), Strings2.bjr())

                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString <> Strings2.bhd() Then
                            ' A value delimited by bqf and bqg is treated as a reference and
                            ' looked up through TargetExists. Any other non-bhd value goes to
                            ' PathChecker.Vv. Either way, findings here are reported under bqo
                            ' joined with the top-level key.
                            If pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                                If Not TargetExists(pathString) Then
                                    AddResult(Strings2.bpx(), String.Concat(Strings2.bqo(), key), Strings2.bhd(), pathString, Strings2.bqp(), Strings2.bjr())
                                End If
                            Else
                                If PathChecker.Vv(pathString) Then
                                    AddResult(Strings2.bpx(), String.Concat(Strings2.bqo(), key), Strings2.bhd(), pathString, Strings2.bqp(), Strings2.bjr())
                                End If
                            End If
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.bqq()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        ' In this block and the bqt block, a bhd default is reported as missing,
                        ' using the reason code that is the fifth argument.
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqr(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            If Not TargetExists(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqs(), Strings2.bjr())
                            End If
                        Else
                            Try
                                ' A value that is not delimited is taken as a path directly under
                                ' HKCR, with no prefix, and is reported if that key does not
                                ' exist.
                                If Not ClassesRootKeyExists(pathString) Then
                                    AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqs(), Strings2.bjr())
                                End If
                            Catch ex As ControlFlowException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                            End Try
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.bqt()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqu(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            If Not TargetExists(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqv(), Strings2.bjr())
                            End If
                        Else
                            Try
                                If Not ClassesRootKeyExists(pathString) Then
                                    AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqv(), Strings2.bjr())
                                End If
                            Catch ex As ControlFlowException
                                Throw
                            Catch ex As Exception
                                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                            End Try
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' This block and the brf block have no final Else. A value that is neither bhd nor
                ' delimited is not checked at all.
                If value.ToLower.EndsWith(Strings2.bqd()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqe(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            If Not TargetExists(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqv(), Strings2.bjr())
                            End If
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                ' This block and the bqz and brc blocks send any non-bhd value straight to
                ' PathChecker.Vv, with no reference lookup.
                If value.ToLower.EndsWith(Strings2.bqw()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqx(), Strings2.bjr())
                        ElseIf PathChecker.Vv(pathString) Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqy(), Strings2.bjr())
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.bqz()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bra(), Strings2.bjr())
                        ElseIf PathChecker.Vv(pathString) Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.brb(), Strings2.bjr())
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.brc()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.brd(), Strings2.bjr())
                        ElseIf PathChecker.Vv(pathString) Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bre(), Strings2.bjr())
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.brf()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.brg(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            If Not TargetExists(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.brh(), Strings2.bjr())
                            End If
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.bri()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)
                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.brj(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            ' This block combines both tests. A delimited value goes to
                            ' TargetExists, and any other non-bhd value goes to PathChecker.Vv.
                            If Not TargetExists(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.brk(), Strings2.bjr())
                            End If
                        ElseIf PathChecker.Vv(pathString) Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.brk(), Strings2.bjr())
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>Rozeběhne se do hloubky a prochází všechny podklíče.</summary>
        Private Sub WalkAppIdKeys(ByVal key As String, ByVal value As String)
            ' Walks the tree in pre-order. For a path V with children A and B, it checks V joined
            ' by bhb with A, walks that whole subtree, then does the same for B. Recursion ends at
            ' keys that have no subkeys. The Try around each child lets the loop continue with the
            ' next sibling after a logged error. The outer Try covers a path whose subkeys cannot
            ' be listed.
            Try
                For Each valueB As String In ReadClassesRootSubKeyNames(value)
                    Try
                        CheckAppIdKey(key, String.Concat(value, Strings2.bhb(), valueB))
                        WalkAppIdKeys(key, String.Concat(value, Strings2.bhb(), valueB))
                        CheckRunning()
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

#End Region

#Region " Type Lib "

        ''' <summary>
        ''' Tests two suffixes, bqd and bqj. For bqd, a delimited value is looked up only under
        ''' prefix bqh, unlike the bqd block in CheckAppIdKey, which uses TargetExists. A target
        ''' registered only under the other prefixes is therefore still reported here. For bqj, the
        ''' full TargetExists lookup is used. The inner catches have no ControlFlowException clause,
        ''' so such an exception raised inside them is logged there and does not reach the walk.
        ''' </summary>
        Private Sub CheckTypeLibKey(ByVal value As String)
            Try
                Dim pathString As String

                If value.ToLower.EndsWith(Strings2.bqd()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)

                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqe(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            Try
                                If Not ClassesRootKeyExists(String.Concat(Strings2.bqh(), pathString)) Then
                                    AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqi(), Strings2.bjr())
                                End If
                            Catch ex As Exception
                                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                            End Try
                        End If
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.bqj()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)

                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqk(), Strings2.bjr())
                        ElseIf pathString.StartsWith(Strings2.bqf()) AndAlso pathString.EndsWith(Strings2.bqg()) Then
                            If Not TargetExists(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bql(), Strings2.bjr())
                            End If
                        End If
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same pre-order walk as WalkAppIdKeys. CheckTypeLibKey and the recursive call
        ''' both catch their own errors, so in practice only ControlFlowException leaves this loop
        ''' early.
        ''' </summary>
        Private Sub WalkTypeLibKeys(ByVal value As String)
            Try
                Try
                    For Each vaueB As String In ReadClassesRootSubKeyNames(value)
                        CheckTypeLibKey(String.Concat(value, Strings2.bhb(), vaueB))
                        WalkTypeLibKeys(String.Concat(value, Strings2.bhb(), vaueB))
                        CheckRunning()
                    Next
                Catch ex As ControlFlowException
                    Throw
                Catch ex As Exception
                    ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

#End Region

#Region " Interface Reg Strings "

        ''' <summary>Hledá chyby.</summary>
        Private Sub CheckInterfaceKey(ByVal value As String)
            ' Tests two suffixes, bpw and bqa. In both, a bhd default is reported as missing and
            ' any other value is checked with PathChecker.Vv; neither does a reference lookup.
            Try
                Dim pathString As String

                If value.ToLower.EndsWith(Strings2.bpw()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)

                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bpy(), Strings2.bjr())
                        Else
                            ' When the last path segment is a single character, the check runs on
                            ' its directory instead. For example, C:\Dir\X has the file name X of
                            ' length 1, so C:\Dir is checked. That trimmed path is also the one
                            ' reported.
                            If System.IO.Path.GetFileName(pathString).Length = 1 Then
                                pathString = System.IO.Path.GetDirectoryName(pathString)
                            End If
                            If PathChecker.Vv(pathString) Then
                                AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bpz(), Strings2.bjr())
                            End If
                        End If
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

                If value.ToLower.EndsWith(Strings2.bqa()) Then
                    Try
                        pathString = ReadClassesRootDefault(value)

                        If pathString = Strings2.bhd() Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), Strings2.bhd(), Strings2.bqb(), Strings2.bjr())
                        ElseIf PathChecker.Vv(pathString) Then
                            AddResult(Strings2.bpx(), value, Strings2.bhd(), pathString, Strings2.bqc(), Strings2.bjr())
                        End If
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                End If

            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

        ''' <summary>Rozeběhne se do hloubky a prochází všechny podklíče.</summary>
        Private Sub WalkInterfaceKeys(ByVal value As String)
            ' There is no per-child Try here, because CheckInterfaceKey and the recursive call
            ' each catch their own errors. Only a ControlFlowException that they rethrow ends the
            ' loop early.
            Try
                For Each valueB As String In ReadClassesRootSubKeyNames(value)
                    CheckInterfaceKey(String.Concat(value, Strings2.bhb(), valueB))
                    WalkInterfaceKeys(String.Concat(value, Strings2.bhb(), valueB))
                    CheckRunning()
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

#End Region

#Region " Override StartScan "

        Protected Overrides Sub StartScan()
            ' All the scanning work, including the order of the three passes, lives in
            ' ScanEntries.
            Me.ScanEntries()
        End Sub

#End Region

#End Region

    End Class

End Namespace
