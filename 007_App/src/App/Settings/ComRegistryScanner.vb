' Flags registry entries under three branches of HKEY_CLASSES_ROOT whose default values are
' missing, point at keys that cannot be found, or fail PathChecker.IsInvalidPath. StartScan hands
' control to FillSubkey, which lists the subkeys of three fixed keys and starts a recursive
' depth-first walk for each one. ScanAndFix feeds every nested key to ReadData, FindCommands feeds
' FindName, and ClearSubKey2 feeds ClearCommands. Those checkers pick a rule from the lowercase
' suffix of the key path, read the key's default value and call WriteToFile for each finding.
' FatalException is always rethrown; any other exception is logged and the scan continues.
Namespace App.Settings

    ''' <summary>
    ''' None of the members keeps state between scans except CurrentKey, which FillSubkey sets for
    ''' each top-level entry so the progress label can name it.
    ''' </summary>
    Friend Class ComRegistryScanner
        Inherits ScannerBase

#Region " Variables "

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Enabling StartStopEnabled on the base is the only setup; everything else is read from
        ''' the registry during the scan.
        ''' </summary>
        Public Sub New()

            StartStopEnabled = True

        End Sub

#End Region

#Region " Functions "

        ''' <summary>
        ''' Despite its name, this looks up HKEY_CLASSES_ROOT keys and never touches the file
        ''' system. It returns True when the value names an entry under any of the three branches
        ''' that FillSubkey walks.
        ''' </summary>
        Private Function CheckFileExists(ByVal sFilepath As String) As Boolean

            Dim bResult As Boolean = False

            Try
                ' A value equal to Literals.bwa() counts as present without any registry lookup.
                If sFilepath = Literals.bwa() Then
                    Return True
                End If

                ' The prefixes are the ones FillSubkey uses for its three walks, and AndAlso stops
                ' at the first key found; for a value X it tries azh & X, then bvz & X, then but &
                ' X, and returns False only when all three are absent.
                If Not KeyExists(Literals.azh() & sFilepath) AndAlso _
                    Not KeyExists(Literals.bvz() & sFilepath) AndAlso _
                    Not KeyExists(Literals.but() & sFilepath) Then Return False

                bResult = True
            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ' A lookup that throws is logged and leaves bResult False, so callers treat the
                ' value as unresolved and report it.
                ErrorLogger.Error_Handler(ex)
            End Try

            Return bResult

        End Function

        ''' <summary>
        ''' OpenSubKey returns Nothing for a missing key, and Using disposes the handle only when
        ''' one was opened. The path is taken relative to ClassesRoot.
        ''' </summary>
        Private Function KeyExists(ByVal Path As String) As Boolean
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Path)
                Return Key IsNot Nothing
            End Using
        End Function

        ''' <summary>
        ''' Reads the value named Literals.akt() with that same literal as the fallback, so callers
        ''' detect an absent value by comparing the result with Literals.akt(). If the key itself is
        ''' missing, Key is Nothing and GetValue throws; every caller catches and logs that.
        ''' </summary>
        Private Function ReadDefaultValue(ByVal Path As String) As String
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Path, False)
                Return CStr(Key.GetValue(Literals.akt(), Literals.akt()))
            End Using
        End Function

        ''' <summary>
        ''' Like ReadDefaultValue, this throws when the key is missing. The recursive walkers rely
        ''' on their Catch blocks to end that branch.
        ''' </summary>
        Private Function ReadSubKeyNames(ByVal Path As String) As String()
            Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Path, False)
                Return Key.GetSubKeyNames
            End Using
        End Function

#End Region

#Region " Methods "

        ''' <summary>
        ''' All scan work runs inside FillSubkey on the calling thread.
        ''' </summary>
        Protected Overrides Sub StartScan()

            FillSubkey()

        End Sub

        ''' <summary>
        ''' Runs three passes in a fixed order. Each pass takes the subkey names of one root key and
        ''' walks a matching branch with its own checker.
        ''' </summary>
        Private Sub FillSubkey()

            ProgressLabel().Text = Literals.bvu()
            ReportProgressMaximumValue_max()

            ' First scan available subkey
            Try
                ' Each pass has its own Try. If the root key is missing, OpenSubKey returns
                ' Nothing and GetSubKeyNames throws, so only this pass is skipped and the later
                ' passes still run.
                Dim sSubkey As String() = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Literals.ald()).GetSubKeyNames

                For i As Integer = 0 To sSubkey.Length - 1
                    ' CurrentKey stays at this top-level name for the whole recursive walk below
                    ' it.
                    CurrentKey = sSubkey(i)
                    ProgressLabel().Text = Literals.bvv() & CurrentKey
                    ReportProgressMaximumValue_max()

                    ' If one entry's walk fails, the failure is logged and the loop moves on to
                    ' the next entry.
                    Try
                        ' The bare entry name is passed as Section, so ReadData can report some
                        ' findings under the top-level entry even when they sit deep in the tree.
                        ScanAndFix(CurrentKey, Literals.azh() & CurrentKey)
                        ReportProgressMaximumValue_max()
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                Next
            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try

            Try
                ' Second pass: the names come from the Literals.bvw() key, but each walk starts
                ' under the Literals.but() prefix and checks command entries with FindName.
                Dim sSubkey As String() = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Literals.bvw()).GetSubKeyNames

                For i As Integer = 0 To sSubkey.Length - 1
                    CurrentKey = sSubkey(i)
                    ProgressLabel().Text = Literals.bvx() & CurrentKey
                    ReportProgressMaximumValue_max()

                    Try
                        FindCommands(Literals.but() & CurrentKey)
                        ReportProgressMaximumValue_max()

                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try

                Next

            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try

            Try
                ' Third pass: the names come from Literals.bvy(), and each walk runs under the
                ' Literals.bvz() prefix with ClearCommands as the checker.
                Dim sSubkey As String() = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Literals.bvy()).GetSubKeyNames

                For i As Integer = 0 To sSubkey.Length - 1
                    CurrentKey = sSubkey(i)
                    ProgressLabel().Text = Literals.dhi() & CurrentKey
                    ReportProgressMaximumValue_max()

                    Try
                        ClearSubKey2(Literals.bvz() & CurrentKey)
                        ReportProgressMaximumValue_max()

                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try

                Next

            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Applies one rule per path suffix. Each If is tested on its own with no early return, so
        ''' a path ending in more than one of the suffixes goes through every matching rule. The
        ''' path is lowercased first, so a suffix matches only in its lowercase form.
        ''' </summary>
        Private Sub ReadData(ByVal Section As String, ByVal Path As String)

            Try

                If Path.ToLower.EndsWith(Literals.buy()) Then

                    ' The FetchValue finding stands apart from the default-value checks below,
                    ' which run whatever it returns.
                    If FetchValue(Microsoft.Win32.Registry.ClassesRoot, Path) Then _
                        WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.buz(), Literals.bor())
                    Try
                        Dim Value As String = ReadDefaultValue(Path)

                        ' In this rule a missing value is not reported, unlike the rules that
                        ' follow.
                        If Value <> Literals.akt() Then
                            ' Check if it matches the required pattern
                            If Not Value.StartsWith(Literals.ays()) OrElse Not Value.EndsWith(Literals.ayt()) Then
                                ' A value not wrapped in Literals.ays() and Literals.ayt() is
                                ' judged as a path by PathChecker. A wrapped value is resolved as
                                ' a ClassesRoot entry through CheckFileExists.
                                If PathChecker.IsInvalidPath(Value) Then
                                    ' Findings in this rule are recorded against Literals.azh()
                                    ' plus the top-level Section, not the nested Path, so every
                                    ' such finding in one entry's subtree carries the same key.
                                    WriteToFile(Literals.ayf(), Literals.azh() & Section, Literals.akt(), Value, Literals.bva(), Literals.bor())
                                End If
                            Else
                                If Not CheckFileExists(Value) Then
                                    WriteToFile(Literals.ayf(), Literals.azh() & Section, Literals.akt(), Value, Literals.bva(), Literals.bor())
                                End If
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try

                End If

                ' A missing value is reported with Literals.bvc(). An unwrapped value is used
                ' directly as a ClassesRoot key path and must exist, while a wrapped one goes
                ' through CheckFileExists; both failures share the reason Literals.bvd().
                If Path.ToLower.EndsWith(Literals.bvb()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bvc(), Literals.bor())
                        Else
                            ' Check if it matches the required pattern
                            If Not Value.StartsWith(Literals.ays()) OrElse Not Value.EndsWith(Literals.ayt()) Then
                                ' Check if it exists
                                Try
                                    ' KeyExists gets the value exactly as stored, with no branch
                                    ' prefix added, unlike CheckFileExists.
                                    If Not KeyExists(Value) Then
                                        WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvd(), Literals.bor())
                                    End If
                                Catch exx As FatalException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.Error_Handler(ex)
                                End Try
                            Else
                                If Not CheckFileExists(Value) Then
                                    WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvd(), Literals.bor())
                                End If
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                ' Same structure as the previous rule: Literals.bvf() marks a missing value and
                ' Literals.bvg() marks one that cannot be resolved.
                If Path.ToLower.EndsWith(Literals.bve()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bvf(), Literals.bor())
                        Else
                            ' Check if it matches the required pattern
                            If Not Value.StartsWith(Literals.ays()) OrElse Not Value.EndsWith(Literals.ayt()) Then
                                ' Check if it exists
                                Try
                                    If Not KeyExists(Value) Then
                                        WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvg(), Literals.bor())
                                    End If
                                Catch exx As FatalException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.Error_Handler(ex)
                                End Try
                            Else
                                If Not CheckFileExists(Value) Then
                                    WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvg(), Literals.bor())
                                End If
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                ' Only wrapped values are checked here. An unwrapped value that is present is
                ' accepted without any test.
                If Path.ToLower.EndsWith(Literals.bur()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bus(), Literals.bor())
                        Else
                            If Value.StartsWith(Literals.ays()) AndAlso Value.EndsWith(Literals.ayt()) AndAlso Not CheckFileExists(Value) Then
                                ' Reuses the reason Literals.bvg() from the previous rule, so the
                                ' two rules' findings look alike in the output.
                                WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvg(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                ' In this rule and the next two, a present value is judged only by
                ' PathChecker.IsInvalidPath, with no pattern test and no registry lookup.
                If Path.ToLower.EndsWith(Literals.ayn()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.ayo(), Literals.bor())
                        Else
                            If PathChecker.IsInvalidPath(Value) Then
                                WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvh(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                If Path.ToLower.EndsWith(Literals.bvi()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bvj(), Literals.bor())
                        Else
                            If PathChecker.IsInvalidPath(Value) Then
                                WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvk(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                If Path.ToLower.EndsWith(Literals.bvl()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bvm(), Literals.bor())
                        Else
                            If PathChecker.IsInvalidPath(Value) Then
                                WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvn(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                ' Like the Literals.bur() rule, this resolves only wrapped values and ignores
                ' unwrapped ones.
                If Path.ToLower.EndsWith(Literals.bvo()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bvp(), Literals.bor())
                        Else
                            If Value.StartsWith(Literals.ays()) AndAlso Value.EndsWith(Literals.ayt()) AndAlso Not CheckFileExists(Value) Then
                                WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvq(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                ' Same value check as the first rule, except that a missing value is reported here
                ' and findings are recorded against Path.
                If Path.ToLower.EndsWith(Literals.bvr()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(Path)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), Path, Literals.akt(), Literals.akt(), Literals.bvs(), Literals.bor())
                        Else
                            ' Check if it matches the required pattern
                            If Not Value.StartsWith(Literals.ays()) OrElse Not Value.EndsWith(Literals.ayt()) Then
                                If PathChecker.IsInvalidPath(Value) Then
                                    WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvt(), Literals.bor())
                                End If
                            Else
                                If Not CheckFileExists(Value) Then
                                    WriteToFile(Literals.ayf(), Path, Literals.akt(), Value, Literals.bvt(), Literals.bor())
                                End If
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Pre-order depth-first walk: ReadData checks each child key before that child's own
        ''' children are visited. The starting key itself is never passed to ReadData, and the
        ''' recursion goes as deep as the key tree.
        ''' </summary>
        Private Sub ScanAndFix(ByVal Section As String, ByVal newpath As String)

            Dim sSubkey As String

            Try
                Dim Subkey As String() = ReadSubKeyNames(newpath)
                For Each sSubkey In Subkey

                    'Check what's in subkeys
                    Try
                        ' Child paths are joined with Literals.ake(). For a path P with child C,
                        ' the string P & ake & C is both checked and then descended into.
                        ReadData(Section, newpath & Literals.ake() & sSubkey)
                        ScanAndFix(Section, newpath & Literals.ake() & sSubkey)
                        ReportProgressMaximumValue_max()
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ' A child that throws is logged and its siblings are still visited.
                        ErrorLogger.Error_Handler(ex)
                    End Try

                Next

            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ' This outer Catch handles a failed ReadSubKeyNames. In a recursive call, that
                ' means a child that cannot be opened ends only its own branch.
                ErrorLogger.Error_Handler(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Same pre-order walk as ScanAndFix, but each nested key goes to ClearCommands. There is
        ''' no per-child Try, so a child that throws is logged and ends the loop for the siblings
        ''' left at that level.
        ''' </summary>
        Private Sub ClearSubKey2(ByVal newpath As String)
            Dim Value As String
            Dim sSubkey As String()

            Try
                Try
                    sSubkey = ReadSubKeyNames(newpath)
                    For Each Value In sSubkey

                        Call ClearCommands(newpath & Literals.ake() & Value)
                        Call ClearSubKey2(newpath & Literals.ake() & Value)
                        ReportProgressMaximumValue_max()
                    Next
                Catch exx As FatalException
                    Throw
                Catch ex As Exception
                    ErrorLogger.Error_Handler(ex)
                End Try
            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Checks a command entry by its suffix. The Literals.bul() and Literals.buo() rules each
        ''' report a missing value and run any present value through PathChecker.IsInvalidPath.
        ''' </summary>
        Private Sub FindName(ByVal CmdPath As String)

            Try
                If CmdPath.ToLower.EndsWith(Literals.bul()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(CmdPath)

                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Literals.akt(), Literals.bum(), Literals.bor())
                        Else
                            ' When the last path segment is a single character, that segment is
                            ' dropped before the check. For example, C:\Tools\x has the file name
                            ' x, of length 1, and becomes C:\Tools.
                            If System.IO.Path.GetFileName(Value).Length = 1 Then
                                Value = System.IO.Path.GetDirectoryName(Value)
                            End If

                            If PathChecker.IsInvalidPath(Value) Then
                                WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Value, Literals.bun(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                If CmdPath.ToLower.EndsWith(Literals.buo()) Then
                    Try
                        Dim Value As String = ReadDefaultValue(CmdPath)

                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Literals.akt(), Literals.bup(), Literals.bor())
                        Else
                            If PathChecker.IsInvalidPath(Value) Then
                                WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Value, Literals.buq(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If
            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Pre-order walk that sends every key below CmdPath to FindName. CmdPath itself is never
        ''' checked, only its descendants.
        ''' </summary>
        Private Sub FindCommands(ByVal CmdPath As String)

            Try
                Dim sSubkey As String()

                ' A missing key makes ReadSubKeyNames throw. The Catch logs it and ends this
                ' branch without touching sibling branches higher up.
                sSubkey = ReadSubKeyNames(CmdPath)
                For Each Value As String In sSubkey

                    FindName(CmdPath & Literals.ake() & Value)
                    FindCommands(CmdPath & Literals.ake() & Value)
                    ReportProgressMaximumValue_max()
                Next
            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Two suffix rules for the third pass. Both report a missing value, resolve only wrapped
        ''' values, and accept unwrapped ones.
        ''' </summary>
        Private Sub ClearCommands(ByVal CmdPath As String)

            Dim Value As String

            Try
                If CmdPath.ToLower.EndsWith(Literals.bur()) Then
                    Try
                        Value = ReadDefaultValue(CmdPath)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Literals.akt(), Literals.bus(), Literals.bor())
                        Else
                            ' Check if it matches the required pattern
                            If Value.StartsWith(Literals.ays()) AndAlso Value.EndsWith(Literals.ayt()) Then

                                ' Unlike CheckFileExists, this lookup tries only the
                                ' Literals.but() prefix, so a wrapped value passes only if the
                                ' entry exists under that one branch.
                                Try
                                    ' Check if it exists
                                    If Not KeyExists(Literals.but() & Value) Then
                                        WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Value, Literals.buu(), Literals.bor())
                                    End If
                                Catch exx As FatalException
                                    Throw
                                Catch ex As Exception
                                    ErrorLogger.Error_Handler(ex)
                                End Try

                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If

                ' Here the wrapped value is resolved through all three branch prefixes by
                ' CheckFileExists, which is looser than the Literals.bur() rule above.
                If CmdPath.ToLower.EndsWith(Literals.buv()) Then
                    Try
                        Value = ReadDefaultValue(CmdPath)
                        If Value = Literals.akt() Then
                            WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Literals.akt(), Literals.buw(), Literals.bor())
                        Else
                            If Value.StartsWith(Literals.ays()) AndAlso Value.EndsWith(Literals.ayt()) AndAlso Not CheckFileExists(Value) Then
                                WriteToFile(Literals.ayf(), CmdPath, Literals.akt(), Value, Literals.bux(), Literals.bor())
                            End If
                        End If
                    Catch exx As FatalException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.Error_Handler(ex)
                    End Try
                End If
            Catch exx As FatalException
                Throw
            Catch ex As Exception
                ErrorLogger.Error_Handler(ex)
            End Try
        End Sub

#End Region

    End Class

End Namespace
