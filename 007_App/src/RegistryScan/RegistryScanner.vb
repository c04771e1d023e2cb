Imports Microsoft.Win32

Namespace RegistryScan
    ''' <summary>
    ''' Scans HKEY_CLASSES_ROOT and the per-user class keys and reports each suspect entry through
    ''' ReportEntry. Every catch rethrows StopException, so a cancel unwinds the whole walk instead
    ''' of being logged and skipped.
    ''' </summary>
    Friend Class RegistryScanner
        Inherits RegistryScannerBase

        ''' <summary>
        ''' Name of the top-level key being examined, shared by both scan passes.
        ''' </summary>
        Dim SNm As String
        Dim CmdV As String
        ''' <summary>
        ''' Reset to False before each extension key is walked. Any non-empty string value anywhere
        ''' in its subtree sets it to True.
        ''' </summary>
        Private foundExtensionData As Boolean
        ''' <summary>
        ''' Same rule as foundExtensionData, but for non-extension class keys.
        ''' </summary>
        Private foundClassData As Boolean
        ''' <summary>
        ''' Shared by several methods, and each one reassigns it. Read it only right after the
        ''' assignment in the same method.
        ''' </summary>
        Dim IKey As Microsoft.Win32.RegistryKey
        ''' <summary>
        ''' Must be True when CheckUserSubKeys starts. CheckUserKey overwrites it, and
        ''' ScanClassesRoot puts it back to True after each user class.
        ''' </summary>
        Private userKeysEmpty As Boolean = True

        ''' <summary>
        ''' Returns True only if the CLSID entry opens. A failed open or any error other than a
        ''' cancel counts as missing.
        ''' </summary>
        Private Function ClassIdExists(ByVal clsid As String) As Boolean
            Try
                Dim clsidKey As RegistryKey
                clsidKey = Registry.ClassesRoot.OpenSubKey(ScanStrings.ClsidKeyPrefix() & clsid)
                If clsidKey Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As StopException
                Throw
            Catch ex As Exception
                Log.WriteException(ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Walks every value of one HKCR key. Any non-empty string value sets foundExtensionData,
        ''' even one that is then reported as invalid.
        ''' </summary>
        Private Sub CheckKeyValues(ByVal Path As String)
            ' Refresh repaints the label at once, so the path shows during a long synchronous
            ' walk.
            GetStatusLabel().Text = ScanStrings.CheckingKeyStatus() & Path
            GetStatusLabel().Refresh()
            CheckCancelled()
            Try
                ' If the key cannot be opened, IKey is Nothing. GetValueNames then throws, and the
                ' outer catch logs it and skips this key only.
                IKey = Registry.ClassesRoot.OpenSubKey(Path)
                For Each Val As String In IKey.GetValueNames
                    CmdV = ScanStrings.EmptyValue()
                    ' One unreadable value is logged on its own, so the other values are still
                    ' checked.
                    Try
                        If (IKey.GetValueKind(Val) = RegistryValueKind.String) Then
                            CmdV = CType(IKey.GetValue(Val, ScanStrings.EmptyValue()), String)
                        End If
                    Catch wException As StopException
                        Throw
                    Catch FEx As Exception
                        Log.WriteException(FEx)
                    End Try

                    If (CmdV <> ScanStrings.EmptyValue()) Then
                        foundExtensionData = True
                        If PathValidator.HasErrors(CmdV) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               Val, _
                               CmdV, _
                               ScanStrings.InvalidValueIssue())
                        End If
                    End If
                Next
            Catch wException As StopException
                Throw
            Catch FEx As Exception
                Log.WriteException(FEx)
            End Try
        End Sub

        ''' <summary>
        ''' Depth first: each subkey's values are checked before its own children. An error logs and
        ''' stops only the branch where it happened.
        ''' </summary>
        Private Sub CheckSubKeyValues(ByVal Path As String)
            Try
                For Each subK As String In Registry.ClassesRoot.OpenSubKey(Path).GetSubKeyNames
                    CheckKeyValues(Path & ScanStrings.KeySeparator() & subK)
                    CheckSubKeyValues(Path & ScanStrings.KeySeparator() & subK)
                    CheckCancelled()
                Next
            Catch wException As StopException
                Throw
            Catch ex As Exception
                Log.WriteException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' True means the key holds nothing but its default value.
        ''' </summary>
        Private Sub CheckUserKey(ByVal Path As String)
            userKeysEmpty = HasOnlyDefaultValue(Registry.CurrentUser, _
                     Path)
        End Sub

        ''' <summary>
        ''' Recursive walk that stops as soon as one key holds more than its default value. Later
        ''' siblings and deeper levels are not visited.
        ''' </summary>
        Private Sub CheckUserSubKeys(ByVal Path As String)
            Try
                For Each subK As String In Registry.CurrentUser.OpenSubKey(Path).GetSubKeyNames
                    If (Not userKeysEmpty) Then
                        Return
                        'ALREADY ERRORED, DON'T WASTE TIME SCANNING
                    End If
                    CheckUserKey(Path & ScanStrings.KeySeparator() & subK)
                    CheckUserSubKeys(Path & ScanStrings.KeySeparator() & subK)
                    CheckCancelled()
                Next
            Catch wException As StopException
                Throw
            Catch ex As Exception
                Log.WriteException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs every suffix rule against one class key path. The rules are separate Ifs, so one
        ''' path can match and be reported by several of them.
        ''' </summary>
        Private Sub CheckClassKey(ByVal Path As String)
            GetStatusLabel().Text = ScanStrings.CheckingKeyStatus() & Path
            GetStatusLabel().Refresh()
            CheckCancelled()
            Try
                ' If the default value cannot be read, nVal stays empty, and the rules below treat
                ' the key as having an empty default.
                Dim nVal As String = ScanStrings.EmptyValue()
                Try
                    nVal = CType(Registry.ClassesRoot.OpenSubKey(Path).GetValue(ScanStrings.EmptyValue(), ScanStrings.EmptyValue()), String)
                Catch ex As Exception
                    Log.WriteException(ex)
                End Try

                Try
                    ' The path is lowercased before EndsWith, so every suffix constant must be
                    ' lowercase or it will never match.
                    If (Path.ToLower.EndsWith(ScanStrings.EmptyDefaultSuffix1())) Then
                        If (nVal = ScanStrings.EmptyValue()) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, ScanStrings.EmptyValue(), ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyDefaultIssue1())
                        End If
                    End If
                    If (Path.ToLower.EndsWith(ScanStrings.EmptyDefaultSuffix2())) Then
                        If (nVal = ScanStrings.EmptyValue()) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyDefaultIssue2())
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.ClsidSuffix())) Then
                        If (nVal = ScanStrings.EmptyValue()) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyClsidIssue())
                        ElseIf ((nVal.StartsWith(ScanStrings.GuidStart())) AndAlso (nVal.EndsWith(ScanStrings.GuidEnd()))) Then
                            If Not ClassIdExists(nVal) Then
                                ReportEntry(ScanStrings.ClassesRootName(), _
                                   Path, _
                                   ScanStrings.EmptyValue(), _
                                   ScanStrings.EmptyValue(), _
                                   ScanStrings.MissingClsidIssue())
                            End If
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.ClassLinkSuffix())) Then
                        If (nVal = ScanStrings.EmptyValue()) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyClassLinkIssue())
                        ElseIf (Registry.ClassesRoot.OpenSubKey(nVal) Is Nothing) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               nVal, _
                               ScanStrings.MissingClassIssue())
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.EmptyKeySuffix1())) Then
                        If IsEmptyRegistryKey(Registry.ClassesRoot, _
                              Path) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyKeyIssue1())
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.EmptyKeySuffix2())) Then
                        If IsEmptyRegistryKey(Registry.ClassesRoot, _
                              Path) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyKeyIssue2())
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.EmptyKeySuffix3())) Then
                        If IsEmptyRegistryKey(Registry.ClassesRoot, _
                              Path) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyKeyIssue3())
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.EmptyKeySuffix4())) Then
                        If IsEmptyRegistryKey(Registry.ClassesRoot, _
                              Path) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyKeyIssue4())
                        End If
                    End If

                    If (Path.ToLower.EndsWith(ScanStrings.HandlersSuffix())) Then
                        ' A subkey named like a GUID is checked directly under CLSID. Any other
                        ' subkey is checked through its default value, which must be a GUID that
                        ' exists.
                        For Each subSubK As String In Registry.ClassesRoot.OpenSubKey(Path).GetSubKeyNames
                            If ((subSubK.StartsWith(ScanStrings.GuidStart())) AndAlso (subSubK.EndsWith(ScanStrings.GuidEnd()))) Then
                                If (Registry.ClassesRoot.OpenSubKey(ScanStrings.ClsidKeyPrefix() & subSubK) Is Nothing) Then
                                    ReportEntry(ScanStrings.ClassesRootName(), _
                                       Path & ScanStrings.KeySeparator() & subSubK, ScanStrings.EmptyValue(), ScanStrings.EmptyValue(), _
                                       ScanStrings.MissingHandlerIssue())
                                End If
                            Else
                                ' Reusing nVal is safe only because the handlers rule is the last
                                ' one to read it.
                                nVal = CType(Registry.ClassesRoot.OpenSubKey(Path & ScanStrings.KeySeparator() & subSubK).GetValue(ScanStrings.EmptyValue(), ScanStrings.EmptyValue()), String)
                                If (nVal = ScanStrings.EmptyValue()) Then
                                    ReportEntry(ScanStrings.ClassesRootName(), _
                                       Path & ScanStrings.KeySeparator() & subSubK, ScanStrings.EmptyValue(), ScanStrings.EmptyValue(), _
                                       ScanStrings.MissingHandlerIssue())
                                ElseIf ((nVal.StartsWith(ScanStrings.GuidStart())) AndAlso (nVal.EndsWith(ScanStrings.GuidEnd()))) Then
                                    If (Registry.ClassesRoot.OpenSubKey(ScanStrings.ClsidKeyPrefix() & nVal) Is Nothing) Then
                                        ReportEntry(ScanStrings.ClassesRootName(), _
                                           Path & ScanStrings.KeySeparator() & subSubK, _
                                           ScanStrings.EmptyValue(), nVal, _
                                           ScanStrings.MissingHandlerClassIssue())
                                    End If
                                End If
                            End If
                        Next
                    End If
                Catch wException As StopException
                    Throw
                Catch FEx As Exception
                    Log.WriteException(FEx)
                End Try

                'Check if base key has garbage data
                IKey = Registry.ClassesRoot.OpenSubKey(Path)
                ' This runs whether or not the suffix rules above failed. Any non-empty string
                ' value marks the class as holding data.
                For Each Val As String In IKey.GetValueNames
                    CmdV = ScanStrings.EmptyValue()
                    Try
                        If (IKey.GetValueKind(Val) = RegistryValueKind.String) Then
                            CmdV = CType(IKey.GetValue(Val, ScanStrings.EmptyValue()), String)
                        End If
                    Catch wException As StopException
                        Throw
                    Catch FEx As Exception
                        Log.WriteException(FEx)
                    End Try

                    If (CmdV <> ScanStrings.EmptyValue()) Then
                        foundClassData = True
                        If PathValidator.HasErrors(CmdV) Then
                            ReportEntry(ScanStrings.ClassesRootName(), _
                               Path, _
                               Val, _
                               CmdV, _
                               ScanStrings.InvalidClassValueIssue())
                        End If
                    End If
                Next
            Catch wException As StopException
                Throw
            Catch FEx As Exception
                Log.WriteException(FEx)
            End Try
        End Sub

        ''' <summary>
        ''' Same depth-first walk as CheckSubKeyValues, but with the class rules applied at each
        ''' level.
        ''' </summary>
        Private Sub CheckClassSubKeys(ByVal Path As String)
            Try
                For Each subK As String In Registry.ClassesRoot.OpenSubKey(Path).GetSubKeyNames
                    CheckClassKey(Path & ScanStrings.KeySeparator() & subK)
                    CheckClassSubKeys(Path & ScanStrings.KeySeparator() & subK)
                    CheckCancelled()
                Next
            Catch wException As StopException
                Throw
            Catch ex As Exception
                Log.WriteException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' ScanClassesRoot also covers the per-user class keys for empty entries. ScanCurrentUser
        ''' then checks their association references.
        ''' </summary>
        Protected Overrides Sub StartScan()
            ScanClassesRoot()
            ScanCurrentUser()
        End Sub

        Public Sub ScanClassesRoot()
            GetStatusLabel().Text = ScanStrings.ClassesRootStatus()
            GetStatusLabel().Refresh()
            CheckCancelled()
            Try
                ' A failure on one top-level key is logged by the inner catch, and the loop goes
                ' on to the next key.
                For Each subKey As String In Registry.ClassesRoot.GetSubKeyNames
                    SNm = subKey
                    Try
                        ' Together the nested tests exclude a key that matches any of the eight
                        ' skipped names, compared in lowercase.
                        If (SNm.ToLower <> ScanStrings.SkippedKey1()) Then
                            If (SNm.ToLower <> ScanStrings.SkippedKey2()) Then
                                If (SNm.ToLower <> ScanStrings.SkippedKey3()) Then
                                    If (SNm.ToLower <> ScanStrings.SkippedKey4()) Then
                                        If (SNm.ToLower <> ScanStrings.SkippedKey5()) Then
                                            If (SNm.ToLower <> ScanStrings.SkippedKey6()) Then
                                                If (SNm.ToLower <> ScanStrings.SkippedKey7()) Then
                                                    If (SNm.ToLower <> ScanStrings.SkippedKey8()) Then
                                                        GetStatusLabel().Text = ScanStrings.CheckingClassStatus() & SNm
                                                        GetStatusLabel().Refresh()
                                                        CheckCancelled()

                                                        ' A key found empty is reported once and not
                                                        ' examined any further.
                                                        If (IsEmptyRegistryKey(Registry.ClassesRoot, _
                                                               SNm)) Then
                                                            ReportEntry(ScanStrings.ClassesRootName(), _
                                                               SNm, _
                                                               ScanStrings.EmptyValue(), _
                                                               ScanStrings.EmptyValue(), _
                                                               ScanStrings.EmptyClassIssue())
                                                        Else
                                                            ' This prefix test is case-sensitive, unlike the
                                                            ' lowercased suffix tests.
                                                            If (SNm.StartsWith(ScanStrings.ExtensionPrefix())) Then
                                                                IKey = Registry.ClassesRoot.OpenSubKey(SNm)
                                                                ' A non-empty default names the class key, so the
                                                                ' entry is reported only when that class is absent.
                                                                If (IKey.GetValue(ScanStrings.EmptyValue(), ScanStrings.EmptyValue()) <> ScanStrings.EmptyValue()) Then
                                                                    If (Registry.ClassesRoot.OpenSubKey(IKey.GetValue(ScanStrings.EmptyValue(), ScanStrings.EmptyValue())) Is Nothing) Then
                                                                        ReportEntry(ScanStrings.ClassesRootName(), _
                                                                           SNm, _
                                                                           ScanStrings.EmptyValue(), _
                                                                           IKey.GetValue(ScanStrings.EmptyValue(), ScanStrings.EmptyValue()), _
                                                                           ScanStrings.InvalidReferenceIssue())
                                                                    End If
                                                                Else
                                                                    ' With no default value, the extension counts as
                                                                    ' valid only if its subtree holds some non-empty
                                                                    ' string value.
                                                                    foundExtensionData = False
                                                                    CheckKeyValues(SNm)
                                                                    CheckSubKeyValues(SNm)
                                                                    If Not foundExtensionData Then
                                                                        ReportEntry(ScanStrings.ClassesRootName(), _
                                                                           SNm, _
                                                                           ScanStrings.EmptyValue(), _
                                                                           ScanStrings.EmptyValue(), _
                                                                           ScanStrings.EmptyExtensionIssue())
                                                                    End If
                                                                End If
                                                            Else
                                                                ' Non-extension keys are judged by the suffix rules
                                                                ' and by whether the subtree holds any string data.
                                                                foundClassData = False
                                                                CheckClassKey(SNm)
                                                                CheckClassSubKeys(SNm)
                                                                If (Not foundClassData) Then
                                                                    ReportEntry(ScanStrings.ClassesRootName(), _
                                                                       SNm, _
                                                                       ScanStrings.EmptyValue(), _
                                                                       ScanStrings.EmptyValue(), _
                                                                       ScanStrings.EmptyClassDataIssue())
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As StopException
                        Throw
                    Catch FEx As Exception
                        Log.WriteException(FEx)
                    End Try
                Next
            Catch ex As StopException
                Throw
            Catch FEx As Exception
                Log.WriteException(FEx)
            End Try

            'Handle loose CUSF entries.
            GetStatusLabel().Text = ScanStrings.UserClassesStatus()
            GetStatusLabel().Refresh()
            CheckCancelled()
            Try
                ' Each user class is read through UserClassPrefix, so its full path is that prefix
                ' plus the subkey name.
                For Each subKey As String In Registry.CurrentUser.OpenSubKey(ScanStrings.UserClassesPath()).GetSubKeyNames
                    SNm = subKey
                    Try
                        GetStatusLabel().Text = ScanStrings.CheckingUserClassStatus() & SNm
                        GetStatusLabel().Refresh()
                        CheckCancelled()

                        If IsEmptyRegistryKey(Registry.CurrentUser, ScanStrings.UserClassPrefix() & SNm) Then
                            ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.UserClassPrefix() & SNm, ScanStrings.EmptyValue(), _
                               ScanStrings.EmptyValue(), ScanStrings.EmptyUserClassIssue())
                        Else
                            ' A key with only its default value is still valid if some key below
                            ' it holds more. For example, a subkey with one named value sets
                            ' userKeysEmpty to False, and nothing is reported.
                            If HasOnlyDefaultValue(Registry.CurrentUser, ScanStrings.UserClassPrefix() & SNm) Then
                                'No values, but check the subkeys.
                                CheckUserSubKeys(ScanStrings.UserClassPrefix() & SNm)
                                If userKeysEmpty Then
                                    ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.UserClassPrefix() & SNm, ScanStrings.EmptyValue(), _
                                       ScanStrings.EmptyValue(), ScanStrings.EmptyUserClassIssue())
                                End If
                                ' Reset here, so the next class does not inherit a False from this
                                ' one.
                                userKeysEmpty = True
                            End If
                        End If
                    Catch ex As StopException
                        Throw
                    Catch FEx As Exception
                        Log.WriteException(FEx)
                    End Try
                Next
            Catch ex As StopException
                Throw
            Catch FEx As Exception
                Log.WriteException(FEx)
            End Try
        End Sub

        ''' <summary>
        ''' Checks each user class for a Defaults subkey or a Handlers subkey that holds real
        ''' values. A class with neither is reported as a whole.
        ''' </summary>
        Public Sub ScanCurrentUser()
            GetStatusLabel().Text = ScanStrings.UserAssociationsStatus()
            GetStatusLabel().Refresh()
            CheckCancelled()
            Try
                IKey = Registry.CurrentUser.OpenSubKey(ScanStrings.UserClassesPath())
                For Each subKey As String In IKey.GetSubKeyNames
                    ' Declared inside the loop, so both flags start False for every class.
                    Dim DefChecked As Boolean = False
                    Dim ShellChecked As Boolean = False
                    Dim defVal As String
                    SNm = subKey
                    GetStatusLabel().Text = ScanStrings.CheckingUserAssociationStatus() & SNm
                    GetStatusLabel().Refresh()
                    CheckCancelled()

                    Try
                        ' If opening this key throws, DefChecked stays False, and the class is
                        ' judged only by its Handlers subkey.
                        Dim defIKey As RegistryKey = Registry.CurrentUser.OpenSubKey(ScanStrings.UserClassPrefix() & SNm & ScanStrings.DefaultsSubKey())
                        If (defIKey Is Nothing) Then
                            DefChecked = False
                        ElseIf HasOnlyDefaultValue(Registry.CurrentUser, ScanStrings.UserClassPrefix() & SNm & ScanStrings.DefaultsSubKey()) Then
                            DefChecked = False
                        Else
                            DefChecked = True
                            For Each Val As String In defIKey.GetValueNames
                                Try
                                    ' The value named IgnoredValueName is skipped, compared in
                                    ' lowercase. Every other value's data must name a key under
                                    ' ClassesRootPrefix.
                                    If (Val.ToLower <> ScanStrings.IgnoredValueName()) Then
                                        defVal = CType(defIKey.GetValue(Val, ScanStrings.EmptyValue()), String)
                                        If (defVal = ScanStrings.EmptyValue()) Then
                                            ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.UserClassPrefix() & SNm & ScanStrings.DefaultsSubKey(), Val, _
                                               ScanStrings.EmptyValue(), ScanStrings.InvalidReferenceIssue())
                                        Else
                                            If Registry.ClassesRoot.OpenSubKey(ScanStrings.ClassesRootPrefix() & defVal) Is Nothing Then
                                                ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.UserClassPrefix() & SNm & ScanStrings.DefaultsSubKey(), Val, _
                                                   defVal, ScanStrings.InvalidReferenceIssue())
                                            End If
                                        End If
                                    End If
                                Catch wException As StopException
                                    Throw
                                Catch ex As Exception
                                    Log.WriteException(ex)
                                End Try
                            Next
                        End If
                    Catch wException As StopException
                        Throw
                    Catch ex As Exception
                        Log.WriteException(ex)
                    End Try

                    Try
                        Dim shellIKey As RegistryKey = Registry.CurrentUser.OpenSubKey(ScanStrings.UserClassPrefix() & SNm & ScanStrings.HandlersSubKey())
                        If (shellIKey Is Nothing) Then
                            ShellChecked = False
                        ElseIf HasOnlyDefaultValue(Registry.CurrentUser, ScanStrings.UserClassPrefix() & SNm & ScanStrings.HandlersSubKey()) Then
                            ShellChecked = False
                        Else
                            ShellChecked = True
                            ' Here the value names, not their data, are looked up as HKCR keys.
                            For Each Val As String In shellIKey.GetValueNames
                                Try
                                    If Registry.ClassesRoot.OpenSubKey(Val) Is Nothing Then
                                        ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.UserClassPrefix() & SNm & ScanStrings.HandlersSubKey(), Val, _
                                           ScanStrings.EmptyValue(), ScanStrings.InvalidReferenceIssue())
                                    End If
                                Catch wException As StopException
                                    Throw
                                Catch ex As Exception
                                    Log.WriteException(ex)
                                End Try
                            Next
                        End If
                    Catch wException As StopException
                        Throw
                    Catch ex As Exception
                        Log.WriteException(ex)
                    End Try

                    ' Reported only when neither subkey held anything beyond its default value.
                    If (Not DefChecked) AndAlso (Not ShellChecked) Then
                        ReportEntry(ScanStrings.CurrentUserName(), ScanStrings.UserClassPrefix() & SNm, ScanStrings.EmptyValue(), _
                           ScanStrings.EmptyValue(), ScanStrings.InvalidReferenceIssue())
                    End If

                Next
            Catch wException As StopException
                Throw
            Catch ex As Exception
                Log.WriteException(ex)
            End Try

        End Sub
    End Class
End Namespace
