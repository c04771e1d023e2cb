' Walks the COM-related branches of Registry.ClassesRoot and records keys whose default values are
' empty or point at something that cannot be found. StartScan runs ScanCLSID, which makes three
' passes over the top-level lists named by ClsidKeyName, TypeLibKeyName and InterfaceKeyName. Each
' top-level entry goes to a recursive walker (GetCLSID, GetCLSIDTypeLib or GetCLSIDInterface) that
' visits every descendant key and passes its full path to the matching Check method. The checkers
' choose rules by the path's suffix and report through AddRecordWithFlag, testing targets with
' CLSIDIsValid, ClassesKeyExists and Removal.PathValidator. Ordinary exceptions are swallowed at
' many levels so one bad key does not end the scan, while ScanCancelledException is rethrown at
' every level so a cancel unwinds the whole walk.
Namespace Scanning
''' <summary>
''' Does all key reading, reporting and cancellation checks through helper members it calls
''' unqualified (ReadClassesDefault, ReadSubKeyNames, IsEmptyKey, ClassesKeyExists,
''' AddRecordWithFlag, CheckRunning, GetTipLabel, CurrentItem), so those carry the real registry and
''' UI work.
''' </summary>
Friend Class RegistryScanner2
    Inherits RegistryRuleBase

    Public Sub New()
        ' Every instance sets _m_Validatable to True as soon as it is built, before StartScan can
        ' run.
        _m_Validatable = True
    End Sub

#Region "Utils"

    ''' <summary>
    ''' Returns True when the braced identifier names a key under any of three ClassesRoot branches,
    ''' tried in the order ClsidKeyPrefix, InterfaceKeyPrefix, TypeLibKeyPrefix; the first hit ends
    ''' the search. Callers use a False result to add a record.
    ''' </summary>
    Private Function CLSIDIsValid(ByVal CLSIDString As String) As Boolean
        Dim result As Boolean = False
        Try
            ' The NullClsid value is accepted without any registry lookup, so it never produces a
            ' record here.
            If CLSIDString = Z.ResourceText.NullClsid() Then
                Return True
            End If
            Dim subKey As Microsoft.Win32.RegistryKey
            ' Each OpenSubKey returns Nothing when the key is absent, which is what moves the
            ' search on to the next branch; a value found only under the TypeLib branch still
            ' counts as valid.
            subKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Z.ResourceText.ClsidKeyPrefix() & CLSIDString)
            If subKey Is Nothing Then
                subKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Z.ResourceText.InterfaceKeyPrefix() & CLSIDString)
                If subKey Is Nothing Then
                    subKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Z.ResourceText.TypeLibKeyPrefix() & CLSIDString)
                    If subKey Is Nothing Then
                        Return False
                    End If
                End If
            End If
            ' Only the key that was actually found is non-Nothing, so this single Close covers
            ' whichever branch matched.
            subKey.Close()
            ' Any other exception while opening keys, such as a denied read, skips this line and
            ' leaves result False, so an unreadable target is treated as invalid and gets
            ' reported.
            result = True
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
        Return result
    End Function
#End Region

#Region "Scan Methods"
    ''' <summary>
    ''' Runs the three passes one after another; each pass has its own Try, so a pass that fails
    ''' entirely (for example because its top-level key is missing and OpenSubKey returns Nothing)
    ''' is skipped and the next pass still runs.
    ''' </summary>
    Private Sub ScanCLSID()
        GetTipLabel().Text = Z.ResourceText.ComScanStatus()
        CheckRunning()
        Try
            ' GetSubKeyNames is taken once, so keys added under this branch during the pass are
            ' not visited.
            For Each CLSIDKey As String In Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Z.ResourceText.ClsidKeyName()).GetSubKeyNames
                ' CurrentItem and the tip label track only the top-level entry; the recursive
                ' walkers below do not update them.
                CurrentItem = CLSIDKey
                GetTipLabel().Text = Z.ResourceText.ClsidScanStatus() & CLSIDKey
                CheckRunning()
                ' The per-entry Try keeps one failing entry from stopping the loop, while a
                ' ScanCancelledException raised inside still leaves through the rethrow.
                Try
                    ' Passes both the bare entry name and its full path, because CheckCLSIDValue
                    ' attributes some records to the top-level entry instead of the subkey where
                    ' the bad value sits.
                    GetCLSID(CLSIDKey, Z.ResourceText.ClsidKeyPrefix() & CLSIDKey)
                    CheckRunning()
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            Next
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
        ' Second pass, over type library entries; it still runs when the first pass failed with an
        ' ordinary exception.
        Try
            For Each TypeLibKey As String In Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Z.ResourceText.TypeLibKeyName()).GetSubKeyNames
                CurrentItem = TypeLibKey
                GetTipLabel().Text = Z.ResourceText.TypeLibScanStatus() & TypeLibKey
                CheckRunning()
                Try
                    ' Unlike GetCLSID, the TypeLib walker receives only the full path.
                    GetCLSIDTypeLib(Z.ResourceText.TypeLibKeyPrefix() & TypeLibKey)
                    CheckRunning()
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            Next
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
        ' Third pass, over interface entries, handled the same way as the two before it.
        Try
            For Each InterfaceKey As String In Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Z.ResourceText.InterfaceKeyName()).GetSubKeyNames
                CurrentItem = InterfaceKey
                GetTipLabel().Text = Z.ResourceText.InterfaceScanStatus() & InterfaceKey
                CheckRunning()
                Try
                    GetCLSIDInterface(Z.ResourceText.InterfaceKeyPrefix() & InterfaceKey)
                    CheckRunning()
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            Next
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks one key path found under a CLSID entry; the blocks are separate Ifs, not ElseIf, so a
    ''' path ending with more than one of the suffixes is checked by every matching block.
    ''' </summary>
    Private Sub CheckCLSIDValue(ByVal CLSIDKeyString As String, ByVal CompleteKeyPath As String)
        Try
            Dim Value As String
            ' The path is lowercased before EndsWith, so a suffix resource containing uppercase
            ' letters can never match.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix1()) Then
                ' An empty key is reported on its own, and the default-value checks below still
                ' run for it.
                If IsEmptyKey(Microsoft.Win32.Registry.ClassesRoot, CompleteKeyPath) Then
                    AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyKeyMessage(), Z.ResourceText.ComRecordFlag())
                End If
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    ' In this block an empty default value gets no record; only non-empty values
                    ' are tested.
                    If Value <> Z.ResourceText.EmptyText() Then
                        ' A value wrapped in the brace texts is treated as a class identifier,
                        ' anything else as a file path; for example a braced value found under
                        ' none of the three prefixes makes CLSIDIsValid return False and a record
                        ' is added.
                        If Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                            If Not CLSIDIsValid(Value) Then
                                ' The record names the top-level CLSID entry, not the subkey where
                                ' the value was read.
                                AddRecordWithFlag(Z.ResourceText.ComRecordSection(), Z.ResourceText.ClsidKeyPrefix() & CLSIDKeyString, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage1(), Z.ResourceText.ComRecordFlag())
                            End If
                        ElseIf Removal.PathValidator.IsInvalidPath(Value) Then
                            ' A non-braced value is judged as a file path by
                            ' PathValidator.IsInvalidPath; it is also recorded against the
                            ' top-level CLSID entry.
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), Z.ResourceText.ClsidKeyPrefix() & CLSIDKeyString, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage1(), Z.ResourceText.ComRecordFlag())
                        End If
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' For this suffix an empty value is reported, a braced value must pass CLSIDIsValid,
            ' and any other value must name an existing ClassesRoot key.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix2()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage2(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        If Not CLSIDIsValid(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage2(), Z.ResourceText.ComRecordFlag())
                        End If
                    Else
                        Try
                            ' An exception from ClassesKeyExists is swallowed, so a value that
                            ' cannot be tested produces no record rather than an invalid one.
                            If Not ClassesKeyExists(Value) Then
                                AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage2(), Z.ResourceText.ComRecordFlag())
                            End If
                        Catch errorException As Removal.ScanCancelledException
                            Throw
                        Catch ex As Exception
                        End Try
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' Applies the same three-way rule as the previous block, with this suffix's own
            ' messages.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix3()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage3(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        If Not CLSIDIsValid(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage3(), Z.ResourceText.ComRecordFlag())
                        End If
                    Else
                        Try
                            If Not ClassesKeyExists(Value) Then
                                AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage3(), Z.ResourceText.ComRecordFlag())
                            End If
                        Catch errorException As Removal.ScanCancelledException
                            Throw
                        Catch ex As Exception
                        End Try
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' Only empty and braced values are judged here; a non-empty value without braces is
            ' left unreported.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.TypeLibSuffix()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.TypeLibEmptyMessage(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        If Not CLSIDIsValid(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage3(), Z.ResourceText.ComRecordFlag())
                        End If
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' For this suffix and the next two, the default value is always judged as a file path,
            ' never as an identifier.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix4()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage4(), Z.ResourceText.ComRecordFlag())
                    ElseIf Removal.PathValidator.IsInvalidPath(Value) Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage4(), Z.ResourceText.ComRecordFlag())
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix5()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage5(), Z.ResourceText.ComRecordFlag())
                    ElseIf Removal.PathValidator.IsInvalidPath(Value) Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage5(), Z.ResourceText.ComRecordFlag())
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix6()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage6(), Z.ResourceText.ComRecordFlag())
                    ElseIf Removal.PathValidator.IsInvalidPath(Value) Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage6(), Z.ResourceText.ComRecordFlag())
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' Like the TypeLib block: empty or braced values are checked and any other value is
            ' ignored.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix7()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage7(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        If Not CLSIDIsValid(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage7(), Z.ResourceText.ComRecordFlag())
                        End If
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' Combines both tests: braced values go to CLSIDIsValid and all other non-empty values
            ' to the path check.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.ClsidSuffix8()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.ClsidEmptyMessage8(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        If Not CLSIDIsValid(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage8(), Z.ResourceText.ComRecordFlag())
                        End If
                    ElseIf Removal.PathValidator.IsInvalidPath(Value) Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.ClsidInvalidMessage8(), Z.ResourceText.ComRecordFlag())
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Visits every key below CompleteKeyPath depth first, with no depth limit, carrying the
    ''' unchanged top-level name in CLSIDKeyString down every level.
    ''' </summary>
    Private Sub GetCLSID(ByVal CLSIDKeyString As String, ByVal CompleteKeyPath As String)
        Try
            For Each SubKey As String In ReadSubKeyNames(Microsoft.Win32.Registry.ClassesRoot, CompleteKeyPath)
                ' The per-child Try means a failure inside one subtree skips only that subtree;
                ' its siblings are still visited.
                Try
                    ' Each child is checked before its own children are walked, so for A\B\C the
                    ' checks run on A\B and then A\B\C.
                    CheckCLSIDValue(CLSIDKeyString, CompleteKeyPath & Z.ResourceText.KeySeparator() & SubKey)
                    GetCLSID(CLSIDKeyString, CompleteKeyPath & Z.ResourceText.KeySeparator() & SubKey)
                    CheckRunning()
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            Next
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks one key path under an Interface entry against two suffix rules, each in its own Try
    ''' so a failure in the first does not skip the second.
    ''' </summary>
    Private Sub CheckCLSIDInterfaceValue(ByVal CompleteKeyPath As String)
        Try
            Dim Value As String
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.TypeLibSuffix()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.TypeLibEmptyMessage(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        Try
                            ' A braced value must exist under TypeLibKeyPrefix specifically, so
                            ' unlike CLSIDIsValid a value matching only a CLSID or Interface key,
                            ' or the NullClsid value, is still reported.
                            If Not ClassesKeyExists(Z.ResourceText.TypeLibKeyPrefix() & Value) Then
                                AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.TypeLibMissingMessage(), Z.ResourceText.ComRecordFlag())
                            End If
                        Catch errorException As Removal.ScanCancelledException
                            Throw
                        Catch ex As Exception
                        End Try
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' The value here must pass CLSIDIsValid; a non-empty value without braces is not
            ' checked.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.InterfaceClsidSuffix()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.InterfaceClsidEmptyMessage(), Z.ResourceText.ComRecordFlag())
                    ElseIf Value.StartsWith(Z.ResourceText.OpenBrace()) AndAlso Value.EndsWith(Z.ResourceText.CloseBrace()) Then
                        If Not CLSIDIsValid(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.InterfaceClsidInvalidMessage(), Z.ResourceText.ComRecordFlag())
                        End If
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first walk as GetCLSID, but without a per-child Try: an ordinary exception from
    ''' one child ends the loop for its remaining siblings at that level, and control returns to the
    ''' caller's loop.
    ''' </summary>
    Private Sub GetCLSIDInterface(ByVal CompleteKeyPath As String)
        Try
            Try
                For Each SubKey As String In ReadSubKeyNames(Microsoft.Win32.Registry.ClassesRoot, CompleteKeyPath)
                    CheckCLSIDInterfaceValue(CompleteKeyPath & Z.ResourceText.KeySeparator() & SubKey)
                    GetCLSIDInterface(CompleteKeyPath & Z.ResourceText.KeySeparator() & SubKey)
                    CheckRunning()
                Next
            Catch errorException As Removal.ScanCancelledException
                Throw
            Catch ex As Exception
            End Try
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks one key path under a TypeLib entry, applying a file rule and a help rule chosen by
    ''' suffix.
    ''' </summary>
    Private Sub CheckCLSIDTypeLibValue(ByVal CompleteKeyPath As String)
        Try
            Dim Value As String
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.TypeLibFileSuffix()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.TypeLibFileEmptyMessage(), Z.ResourceText.ComRecordFlag())
                    Else
                        ' When the last path segment is a single character it is dropped before
                        ' the check; for example a value ending in \lib.tlb\1 has file name 1 of
                        ' length 1, so lib.tlb with its folder is what gets checked.
                        If IO.Path.GetFileName(Value).Length = 1 Then
                            Value = IO.Path.GetDirectoryName(Value)
                        End If
                        ' Exceptions from the path functions are caught below, so a value they
                        ' reject adds no record.
                        If Removal.PathValidator.IsInvalidPath(Value) Then
                            AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.TypeLibFileMissingMessage(), Z.ResourceText.ComRecordFlag())
                        End If
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
            ' For this suffix an empty value is reported and any other value is judged only as a
            ' file path.
            If CompleteKeyPath.ToLower.EndsWith(Z.ResourceText.TypeLibHelpSuffix()) Then
                Try
                    Value = ReadClassesDefault(CompleteKeyPath)
                    If Value = Z.ResourceText.EmptyText() Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Z.ResourceText.EmptyText(), Z.ResourceText.TypeLibHelpEmptyMessage(), Z.ResourceText.ComRecordFlag())
                    ElseIf Removal.PathValidator.IsInvalidPath(Value) Then
                        AddRecordWithFlag(Z.ResourceText.ComRecordSection(), CompleteKeyPath, Z.ResourceText.EmptyText(), Value, Z.ResourceText.TypeLibHelpMissingMessage(), Z.ResourceText.ComRecordFlag())
                    End If
                Catch errorException As Removal.ScanCancelledException
                    Throw
                Catch ex As Exception
                End Try
            End If
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first walk as GetCLSIDInterface; an ordinary exception ends the loop for the rest
    ''' of that level, because the loop has no per-child Try.
    ''' </summary>
    Private Sub GetCLSIDTypeLib(ByVal CompleteKeyPath As String)
        Try
            For Each SubKey As String In ReadSubKeyNames(Microsoft.Win32.Registry.ClassesRoot, CompleteKeyPath)
                CheckCLSIDTypeLibValue(CompleteKeyPath & Z.ResourceText.KeySeparator() & SubKey)
                GetCLSIDTypeLib(CompleteKeyPath & Z.ResourceText.KeySeparator() & SubKey)
                CheckRunning()
            Next
        Catch errorException As Removal.ScanCancelledException
            Throw
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Entry point for the base scan: the whole scan is the three passes of ScanCLSID, and a
    ''' ScanCancelledException from them propagates to the caller unchanged.
    ''' </summary>
    Protected Overrides Sub StartScan()
        ScanCLSID()
    End Sub

End Class
End Namespace
