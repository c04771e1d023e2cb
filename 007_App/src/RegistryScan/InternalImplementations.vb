' Scans registry areas for autorun and class entries, reports suspect ones through the inherited
' ReportEntry, and exposes on/off items through IAutorunService. MachineScanner reads the values
' of two local-machine keys. ClassesRootScanner recursively walks three classes-root subtrees and
' applies checks chosen by the suffix of each descendant key path. Both scanners follow one
' pattern: set the status label, call CheckCancelled, rethrow StopException and pass every other
' exception to ExceptionHook, so one bad key skips only itself. MachineSwitch keeps its flag
' inverted in a local-machine value, while ScanItem keeps its flag in memory.
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports NorlaRia.Interfaces
Imports NorlaRia.Base
Imports NorlaRia.Implementation.Common
Imports NorlaRia.Implementation

Namespace RegistryScan

''' <summary>
''' An IAutorunService switch whose state lives in one local-machine registry value rather than in a
''' field, so every GetEnabled reads the registry afresh.
''' </summary>
Friend Class MachineSwitch
    Inherits RegistryTweak
    Implements IAutorunService


    Public Function GetTitle() As String Implements IAutorunService.GetTitle
        Return ScanStrings.MachineSwitchTitle
    End Function

    Public Function GetDescription() As String Implements IAutorunService.GetDescription
        Return ScanStrings.MachineSwitchDescription
    End Function

    ''' <summary>
    ''' RegistryRoot is set to LocalMachine on every call, not once, so the read targets that hive
    ''' whatever value the inherited field held before. The stored value is the inverse of the flag:
    ''' a stored True means disabled.
    ''' </summary>
    Public Function GetEnabled() As Boolean Implements IAutorunService.GetEnabled
        RegistryRoot = Registry.LocalMachine
        Return Not Common.GetValue(True, ScanStrings.MachineSwitchKeyPath, ScanStrings.MachineSwitchValueName)
    End Function

    ''' <summary>
    ''' Writes Not Value, keeping the same inversion GetEnabled undoes; a round trip of
    ''' SetEnabled(True) then GetEnabled returns True.
    ''' </summary>
    Public Sub SetEnabled(ByVal Value As Boolean) Implements IAutorunService.SetEnabled
        RegistryRoot = Registry.LocalMachine
        Common.SetValue(True, ScanStrings.MachineSwitchKeyPath, ScanStrings.MachineSwitchValueName, Not Value)
    End Sub


End Class

''' <summary>
''' An in-memory IAutorunService item built from a name, a value string and an initial flag; nothing
''' here writes it back to the registry.
''' </summary>
Friend Class ScanItem
    Implements IAutorunService
    Private _name As String, _value As String, _enabled As Boolean
    Public Event Changed As EventHandler
    Public Sub New(ByVal Name As String, ByVal Value As String, ByVal Enabled As Boolean)
        _name = Name
        _value = Value
        _enabled = Enabled
    End Sub
    Public Function GetTitle() As String Implements IAutorunService.GetTitle
        Return _name
    End Function

    Public Function GetDescription() As String Implements IAutorunService.GetDescription
        Return _value
    End Function

    Public Function GetEnabled() As Boolean Implements IAutorunService.GetEnabled
        Return _enabled
    End Function

    ''' <summary>
    ''' Changed is raised only when the item is switched on; setting False updates the field without
    ''' notifying any listener.
    ''' </summary>
    Public Sub SetEnabled(ByVal Value As Boolean) Implements IAutorunService.SetEnabled
        _enabled = Value
        If Value Then RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub
End Class

Public Class MachineScanner
    Inherits RegistryScannerBase

    Protected Overrides Sub StartScan()
        Me.ScanMachineKeys()
    End Sub

    ''' <summary>
    ''' Runs two identical passes, first over RunKeyPath and then over RunOnceKeyPath, both under
    ''' LocalMachine. Each pass reuses the inherited RegKeyFromExtScan and ValueNameFromExtScan
    ''' members and closes the key in its Finally, so the second pass starts with a fresh handle.
    ''' </summary>
    Public Sub ScanMachineKeys()
        Me.GetStatusLabel.Text = ScanStrings.ReadingMachineKeys
        ' Refresh repaints the label at once, so the text appears while this loop keeps the thread
        ' busy.
        Me.GetStatusLabel.Refresh()
        Me.CheckCancelled()
        Dim k As String, f As String
        ' If the key is missing, OpenSubKey returns Nothing and GetValueNames throws. The outer
        ' Catch hands that to ExceptionHook and the pass ends without reports, while the Finally
        ' skips Close because the field is Nothing.
        Try
            RegKeyFromExtScan = Registry.LocalMachine.OpenSubKey(ScanStrings.RunKeyPath)
            For Each ValueNameFromExtScan In RegKeyFromExtScan.GetValueNames()
                Me.GetStatusLabel.Text = ScanStrings.TestingRunValue + ValueNameFromExtScan
                Me.GetStatusLabel.Refresh()
                Me.CheckCancelled()
                Try
                    ' GetValue returns an Object that is converted to String here. A stored value
                    ' that cannot convert throws, and the inner Catch logs it so only that value
                    ' name is skipped.
                    k = RegKeyFromExtScan.GetValue(ValueNameFromExtScan, ScanStrings.DefaultValue)
                    ' The same constant serves as the fallback and the comparison, so a missing
                    ' value and a stored value equal to that constant are reported alike, with the
                    ' constant as the shown data.
                    If k = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.MachineResultName, ScanStrings.RunKeyPath, ValueNameFromExtScan, ScanStrings.DefaultValue, ScanStrings.InvalidRunEntry)
                    Else
                        ' Joins the data and the value name with exactly one separator at the
                        ' join. For the name N, data "base" plus separator and data "base" both
                        ' give "base", the separator, then N.
                        If k.EndsWith(ScanStrings.KeySeparator) Then
                            f = k + ValueNameFromExtScan
                        Else
                            f = k + ScanStrings.KeySeparator + ValueNameFromExtScan
                        End If
                        ' An entry is reported only when PathValidator.OK returns True for the
                        ' joined path; the reported data is the raw value k, not f.
                        If PathValidator.OK(f) Then ReportEntry(ScanStrings.MachineResultName, ScanStrings.RunKeyPath, ValueNameFromExtScan, k, ScanStrings.InvalidRunEntry)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        Finally
            If RegKeyFromExtScan IsNot Nothing Then RegKeyFromExtScan.Close()
        End Try
        ' The RunOnce pass mirrors the Run pass line for line; only the key path and status text
        ' differ, so a change to one pass normally belongs in both.
        Try
            RegKeyFromExtScan = Registry.LocalMachine.OpenSubKey(ScanStrings.RunOnceKeyPath)
            For Each ValueNameFromExtScan In RegKeyFromExtScan.GetValueNames()
                Me.GetStatusLabel.Text = ScanStrings.TestingRunOnceValue + ValueNameFromExtScan
                Me.GetStatusLabel.Refresh()
                Me.CheckCancelled()
                Try
                    k = RegKeyFromExtScan.GetValue(ValueNameFromExtScan, ScanStrings.DefaultValue)
                    If k = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.MachineResultName, ScanStrings.RunOnceKeyPath, ValueNameFromExtScan, ScanStrings.DefaultValue, ScanStrings.InvalidRunEntry)
                    Else
                        If k.EndsWith(ScanStrings.KeySeparator) Then
                            f = k + ValueNameFromExtScan
                        Else
                            f = k + ScanStrings.KeySeparator + ValueNameFromExtScan
                        End If
                        If PathValidator.OK(f) Then ReportEntry(ScanStrings.MachineResultName, ScanStrings.RunOnceKeyPath, ValueNameFromExtScan, k, ScanStrings.InvalidRunEntry)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        Finally
            If RegKeyFromExtScan IsNot Nothing Then RegKeyFromExtScan.Close()
        End Try
    End Sub

End Class

Friend Class ClassesRootScanner
    Inherits RegistryScannerBase

    ''' <summary>
    ''' Sets the inherited FromExtSuspective flag once at construction, before any scan runs.
    ''' </summary>
    Public Sub New()
        FromExtSuspective = True
    End Sub
    ''' <summary>
    ''' Returns True when Key equals KnownClassId, or when a classes-root key exists under
    ''' FirstRootPrefix, ThirdRootPrefix or SecondRootPrefix followed by Key, tried in that order
    ''' and stopping at the first hit. A non-StopException failure leaves Result False, so an
    ''' unreadable key counts as not found.
    ''' </summary>
    Private Function IsKeyOfIE(ByVal Key As String) As Boolean
        Dim Result As Boolean = False
        Try
            If String.Equals(Key, ScanStrings.KnownClassId) Then
                Return True
            Else
                If Not ClassesKeyExists(ScanStrings.FirstRootPrefix + Key) Then
                    If Not ClassesKeyExists(ScanStrings.ThirdRootPrefix + Key) Then
                        If Not ClassesKeyExists(ScanStrings.SecondRootPrefix + Key) Then
                            Return False
                        Else
                            Result = True
                        End If
                    Else
                        Result = True
                    End If
                Else
                    Result = True
                End If
            End If
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
        Return Result
    End Function


    ''' <summary>
    ''' Runs three passes over the subkeys of FirstRootKey, SecondRootKey and ThirdRootKey, handing
    ''' each top-level entry to a different recursive walker. Each pass has its own Try, so a
    ''' missing root key, which makes OpenSubKey return Nothing and GetSubKeyNames throw, ends only
    ''' that pass.
    ''' </summary>
    Private Sub CheckCLSID()
        Me.GetStatusLabel.Text = ScanStrings.ReadingClassesRoot
        Me.CheckCancelled()
        Try
            For Each ValueNameFromExtScan In Registry.ClassesRoot.OpenSubKey(ScanStrings.FirstRootKey).GetSubKeyNames()
                Me.GetStatusLabel.Text = ScanStrings.TestingFirstRootKey + ValueNameFromExtScan
                Me.CheckCancelled()
                Try
                    ' The bare entry name goes with its full path so reports from the InprocServer
                    ' branch can name the top-level entry instead of the nested key that was
                    ' checked.
                    CheckCLSIDKeys(ValueNameFromExtScan, ScanStrings.FirstRootPrefix + ValueNameFromExtScan)
                    Me.CheckCancelled()
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
        Try
            For Each ValueNameFromExtScan In Registry.ClassesRoot.OpenSubKey(ScanStrings.SecondRootKey).GetSubKeyNames()
                Me.GetStatusLabel.Text = ScanStrings.TestingSecondRootKey + ValueNameFromExtScan
                Me.CheckCancelled()
                Try
                    CheckCLSIDKeysForFileExistance(ScanStrings.SecondRootPrefix + ValueNameFromExtScan)
                    Me.CheckCancelled()
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
        Try
            For Each ValueNameFromExtScan In Registry.ClassesRoot.OpenSubKey(ScanStrings.ThirdRootKey).GetSubKeyNames()
                Me.GetStatusLabel.Text = ScanStrings.TestingThirdRootKey + ValueNameFromExtScan
                Me.CheckCancelled()
                Try
                    ActiveXBHO_CheckCLSIDKeys(ScanStrings.ThirdRootPrefix + ValueNameFromExtScan)
                    Me.CheckCancelled()
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Called for every descendant path under a FirstRootKey entry. Suffix tests run on the
    ''' lowercased path, so each suffix constant must be lowercase to match. The blocks are
    ''' independent Ifs with their own Try, so a failure in one block does not skip the others.
    ''' </summary>
    Private Sub CheckCLSIDKey_InprocServer32(ByVal KeyName As String, ByVal KeyPath As String)
        Dim ValueName As String
        Try
            If KeyPath.ToLower.EndsWith(ScanStrings.InprocServerSuffix) Then
                ' An empty InprocServer key is reported by its own path, before the default value
                ' is read; both checks can report for the same key.
                If Me.IsEmptyRegistryKey(Registry.ClassesRoot, KeyPath) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.InprocServerEmptyKey, ScanStrings.AutorunsCategory)
                Try
                    ' Unlike the blocks below, an unset value here reports nothing. A set value
                    ' matching the SystemFolderPrefix and OleAutomationSuffix pair is checked with
                    ' IsKeyOfIE; any other set value goes to PathValidator.OK. Both reports name
                    ' FirstRootPrefix plus KeyName, not KeyPath.
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName <> ScanStrings.DefaultValue Then
                        If ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) Then
                            If Not IsKeyOfIE(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, ScanStrings.FirstRootPrefix + KeyName, ScanStrings.DefaultValue, ValueName, ScanStrings.InprocServerInvalid, ScanStrings.AutorunsCategory)
                        Else
                            If PathValidator.OK(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, ScanStrings.FirstRootPrefix + KeyName, ScanStrings.DefaultValue, ValueName, ScanStrings.InprocServerInvalid, ScanStrings.AutorunsCategory)
                        End If
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' For InprocHandler, an unset value is reported. A value matching the prefix and
            ' suffix pair is checked with IsKeyOfIE; any other value is treated as a classes-root
            ' key path and is reported when no such key exists.
            If KeyPath.ToLower.EndsWith(ScanStrings.InprocHandlerSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.InprocHandlerUnset, ScanStrings.AutorunsCategory)
                    Else
                        If ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) Then
                            If Not IsKeyOfIE(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.InprocHandlerInvalid, ScanStrings.AutorunsCategory)
                        Else
                            Try
                                If Not ClassesKeyExists(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.InprocHandlerInvalid, ScanStrings.AutorunsCategory)
                            Catch ex As StopException
                                Throw
                            Catch ex As Exception
                                ExceptionHook(ex)
                            End Try
                        End If
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' LocalServer keys get the same three-way decision as InprocHandler, with the
            ' LocalServer reason strings.
            If KeyPath.ToLower.EndsWith(ScanStrings.LocalServerSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.LocalServerUnset, ScanStrings.AutorunsCategory)
                    Else
                        If ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) Then
                            If Not IsKeyOfIE(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.LocalServerInvalid, ScanStrings.AutorunsCategory)
                        Else
                            Try
                                If Not ClassesKeyExists(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.LocalServerInvalid, ScanStrings.AutorunsCategory)
                            Catch ex As StopException
                                Throw
                            Catch ex As Exception
                                ExceptionHook(ex)
                            End Try
                        End If
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' Only two cases report here: an unset value, and a prefix-and-suffix value that
            ' IsKeyOfIE rejects. Other values pass unchecked, and the second case uses the
            ' LocalServerInvalid reason.
            If KeyPath.ToLower.EndsWith(ScanStrings.BrowserHelperSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.BrowserHelperUnset, ScanStrings.AutorunsCategory)
                    ElseIf ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) AndAlso Not IsKeyOfIE(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.LocalServerInvalid, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' ColumnHandler, CopyHook and DragDrop share one shape: an unset value is reported,
            ' and any other value is reported when PathValidator.OK returns True. None of them
            ' apply the prefix-and-suffix test.
            If KeyPath.ToLower.EndsWith(ScanStrings.ColumnHandlerSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.ColumnHandlerUnset, ScanStrings.AutorunsCategory)
                    ElseIf PathValidator.OK(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.ColumnHandlerMissingFile, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            If KeyPath.ToLower.EndsWith(ScanStrings.CopyHookSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.CopyHookUnset, ScanStrings.AutorunsCategory)
                    ElseIf PathValidator.OK(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.CopyHookMissingFile, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            If KeyPath.ToLower.EndsWith(ScanStrings.DragDropSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.DragDropUnset, ScanStrings.AutorunsCategory)
                    ElseIf PathValidator.OK(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.DragDropMissingFile, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' PropSheet reports an unset value or a prefix-and-suffix value rejected by IsKeyOfIE;
            ' other values are not checked.
            If KeyPath.ToLower.EndsWith(ScanStrings.PropSheetSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.PropSheetUnset, ScanStrings.AutorunsCategory)
                    ElseIf ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) AndAlso Not IsKeyOfIE(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.PropSheetInvalid, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' LinkHandler combines both tests: prefix-and-suffix values go only to IsKeyOfIE, and
            ' all other set values go to PathValidator.OK. Both cases report with
            ' LinkHandlerInvalid.
            If KeyPath.ToLower.EndsWith(ScanStrings.LinkHandlerSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.LinkHandlerUnset, ScanStrings.AutorunsCategory)
                    ElseIf ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) Then
                        If Not IsKeyOfIE(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.LinkHandlerInvalid, ScanStrings.AutorunsCategory)
                    ElseIf PathValidator.OK(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.LinkHandlerInvalid, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A missing key makes OpenSubKey return Nothing, so GetSubKeyNames throws a
    ''' NullReferenceException to the caller. Using accepts Nothing and disposes the key only when
    ''' it was opened.
    ''' </summary>
    Private Function GetClassesSubKeyNames(ByVal KeyPath As String) As String()
        Using Key As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyPath)
            Return Key.GetSubKeyNames()
        End Using
    End Function

    ''' <summary>
    ''' Opens read-only and reads the value named by DefaultValue with that same constant as the
    ''' fallback, so callers compare the result with it to detect an unset value. A missing key
    ''' throws on the Nothing reference, and a non-string value is converted to String or throws.
    ''' </summary>
    Private Function GetClassesDefaultValue(ByVal KeyPath As String) As String
        Using Key As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyPath, False)
            Return Key.GetValue(ScanStrings.DefaultValue, ScanStrings.DefaultValue)
        End Using
    End Function

    ''' <summary>
    ''' OpenSubKey returns Nothing for a missing key, which gives False; access failures throw to
    ''' the caller instead.
    ''' </summary>
    Private Function ClassesKeyExists(ByVal KeyPath As String) As Boolean
        Using Key As RegistryKey = Registry.ClassesRoot.OpenSubKey(KeyPath, False)
            Return Key IsNot Nothing
        End Using
    End Function

    ''' <summary>
    ''' Depth-first walk: each child path is checked, then recursed into, so every descendant at any
    ''' depth passes through CheckCLSIDKey_InprocServer32. KeyName stays the top-level entry name
    ''' throughout, and recursion depth equals the depth of the key tree.
    ''' </summary>
    Private Sub CheckCLSIDKeys(ByVal KeyName As String, ByVal RootPath As String)
        Dim SubKeyName As String
        Try
            For Each SubKeyName In GetClassesSubKeyNames(RootPath)
                ' Per-child Try, so one unreadable child skips only its own subtree and the
                ' siblings continue.
                Try
                    CheckCLSIDKey_InprocServer32(KeyName, RootPath + ScanStrings.KeySeparator + SubKeyName)
                    CheckCLSIDKeys(KeyName, RootPath + ScanStrings.KeySeparator + SubKeyName)
                    Me.CheckCancelled()
                Catch ex As StopException
                    Throw
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applied to every descendant under ThirdRootKey. Its inner handlers catch Exception with no
    ''' StopException clause, so anything thrown inside them, StopException included, goes to
    ''' ExceptionHook rather than ending the scan.
    ''' </summary>
    Private Sub ActiveXBHO_CheckCLSIDKey(ByVal KeyPath As String)
        Dim ValueName As String
        Try
            If KeyPath.ToLower.EndsWith(ScanStrings.BrowserHelperSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.BrowserHelperUnset, ScanStrings.AutorunsCategory)
                    ElseIf ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) Then
                        Try
                            If Not ClassesKeyExists(ScanStrings.SecondRootPrefix + ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.BrowserHelperMissingClass, ScanStrings.AutorunsCategory)
                        Catch ex As Exception
                            ExceptionHook(ex)
                        End Try
                    End If
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            ' Shell extension keys report an unset value, or a prefix-and-suffix value rejected by
            ' IsKeyOfIE.
            If KeyPath.ToLower.EndsWith(ScanStrings.ShellExtensionSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.ShellExtensionUnset, ScanStrings.AutorunsCategory)
                    ElseIf ValueName.StartsWith(ScanStrings.SystemFolderPrefix) AndAlso ValueName.EndsWith(ScanStrings.OleAutomationSuffix) AndAlso Not IsKeyOfIE(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.ShellExtensionInvalid, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same depth-first order as CheckCLSIDKeys, but there is no per-child Try, so an exception
    ''' escaping a child would end the rest of this level. The callees catch most exceptions
    ''' themselves, so in practice mainly StopException escapes them.
    ''' </summary>
    Private Sub ActiveXBHO_CheckCLSIDKeys(ByVal RootPath As String)
        Dim SubKeyName As String
        Try
            Try
                For Each SubKeyName In GetClassesSubKeyNames(RootPath)
                    ActiveXBHO_CheckCLSIDKey(RootPath + ScanStrings.KeySeparator + SubKeyName)
                    ActiveXBHO_CheckCLSIDKeys(RootPath + ScanStrings.KeySeparator + SubKeyName)
                    Me.CheckCancelled()
                Next
            Catch ex As StopException
                Throw
            Catch ex As Exception
                ExceptionHook(ex)
            End Try
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk under SecondRootKey that checks every descendant path with
    ''' CheckCLSIDKey_FileExistance; as in the other walkers, StopException is rethrown and other
    ''' failures end only this level.
    ''' </summary>
    Private Sub CheckCLSIDKeysForFileExistance(ByVal RootPath As String)
        Dim SubKeyName As String
        Try
            For Each SubKeyName In GetClassesSubKeyNames(RootPath)
                CheckCLSIDKey_FileExistance(RootPath + ScanStrings.KeySeparator + SubKeyName)
                CheckCLSIDKeysForFileExistance(RootPath + ScanStrings.KeySeparator + SubKeyName)
                Me.CheckCancelled()
            Next
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub

    Private Sub CheckCLSIDKey_FileExistance(ByVal KeyPath As String)
        Dim ValueName As String
        Try
            ' LinkInfo and UntrustedDll keys report an unset value. Otherwise the value is passed
            ' to PathValidator.OK and reported when it returns True.
            If KeyPath.ToLower.EndsWith(ScanStrings.LinkInfoSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.LinkInfoUnset, ScanStrings.AutorunsCategory)
                    Else
                        ' A one-character final segment is stripped before validation. For
                        ' example, "C:\dir\lib.dll\5" has file name "5", length 1, so
                        ' "C:\dir\lib.dll" is validated and also shown in the report.
                        If System.IO.Path.GetFileName(ValueName).Length = 1 Then ValueName = System.IO.Path.GetDirectoryName(ValueName)
                        If PathValidator.OK(ValueName) Then ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.LinkInfoMissing, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
            If KeyPath.ToLower.EndsWith(ScanStrings.UntrustedDllSuffix) Then
                Try
                    ValueName = GetClassesDefaultValue(KeyPath)
                    If ValueName = ScanStrings.DefaultValue Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ScanStrings.DefaultValue, ScanStrings.UntrustedDllUnset, ScanStrings.AutorunsCategory)
                    ElseIf PathValidator.OK(ValueName) Then
                        ReportEntry(ScanStrings.ClassesResultName, KeyPath, ScanStrings.DefaultValue, ValueName, ScanStrings.UntrustedDllMissing, ScanStrings.AutorunsCategory)
                    End If
                Catch ex As Exception
                    ExceptionHook(ex)
                End Try
            End If
        Catch ex As StopException
            Throw
        Catch ex As Exception
            ExceptionHook(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Override that runs the whole classes-root scan through CheckCLSID.
    ''' </summary>
    Protected Overrides Sub StartScan()
        Me.CheckCLSID()
    End Sub

End Class
End Namespace
