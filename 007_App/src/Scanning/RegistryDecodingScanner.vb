' Looks through the registry for values that refer to a GUID and for keys that hold nothing.
' StartScan first checks machine keys for subtrees that hold only default values and device keys
' for empty children, then walks two root paths under CurrentUser and LocalMachine. The walk
' reports values whose name or string data contains a GUID. Keys whose path ends with a set suffix
' take a separate route: their value names are first passed through a letter rotation. The methods
' share the inherited CurrentSubKey, CurrentName, CurrentValue and AllKeysEmpty fields. Every
' handler rethrows ScanAbortException so that an abort from CheckRunning unwinds the whole walk,
' while other errors are logged and the scan moves on.
Imports Common
Imports Removal

Namespace Scanning
    Public Class RegistryDecodingScanner
        Inherits RegistryRuleBase
        Public Sub New()
            Me.ClearAllLink = True
        End Sub
        ''' <summary>
        ''' The machine-key pass comes before the two root walks.
        ''' </summary>
        Protected Overrides Sub StartScan()
            Me.ScanMachineKeys()
            Me.ScanRootKey(Microsoft.Win32.Registry.CurrentUser, ResourceText.UserRootKeyPath)
            Me.ScanRootKey(Microsoft.Win32.Registry.LocalMachine, ResourceText.SharedRootKeyPath)
        End Sub
        ''' <summary>
        ''' Returns true when the character matches either resource pattern; any other exception is
        ''' logged and treated as false.
        ''' </summary>
        Public Shared Function IsSafeChar(ByVal ch As Char) As Boolean
            Dim res As Boolean = False
            Try
                If IsSafeLetter(ch) OrElse IsSafeSymbol(ch) Then
                    Return True
                Else
                    res = False
                End If
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
            Return res
        End Function
        Public Shared Function IsSafeLetter(ByVal ch As Char) As Boolean
            If System.Text.RegularExpressions.Regex.IsMatch(ch.ToString(), ResourceText.SafeLetterPattern) Then
                Return True
            Else
                Return False
            End If
        End Function
        Public Shared Function IsSafeSymbol(ByVal ch As Char) As Boolean
            If System.Text.RegularExpressions.Regex.IsMatch(ch.ToString(), ResourceText.SafeSymbolPattern) Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' The marker check runs on the path as given and is case-sensitive. The name list is
        ''' compared with the lowercased whole path, so an entry matches only when it equals the
        ''' complete path in lowercase.
        ''' </summary>
        Private Function ContainDangerKey(ByVal KeyPath As String) As Boolean
            If KeyPath.Contains(ResourceText.ProtectedKeyMarker) Then
                Return True
            Else
                KeyPath = KeyPath.ToLower
                Select Case KeyPath.ToLower
                    Case ResourceText.ProtectedKeyName01, ResourceText.ProtectedKeyName02, ResourceText.ProtectedKeyName03, _
                         ResourceText.ProtectedKeyName04, ResourceText.ProtectedKeyName05, ResourceText.ProtectedKeyName06, _
                         ResourceText.ProtectedKeyName07, ResourceText.ProtectedKeyName08, ResourceText.ProtectedKeyName09, _
                         ResourceText.ProtectedKeyName10, ResourceText.ProtectedKeyName11, ResourceText.ProtectedKeyName12, _
                         ResourceText.ProtectedKeyName13, ResourceText.ProtectedKeyName14, ResourceText.ProtectedKeyName15, _
                         ResourceText.ProtectedKeyName16, ResourceText.ProtectedKeyName17, ResourceText.ProtectedKeyName18, _
                         ResourceText.ProtectedKeyName19, ResourceText.ProtectedKeyName20, ResourceText.ProtectedKeyName21, _
                         ResourceText.ProtectedKeyName22, ResourceText.ProtectedKeyName23, ResourceText.ProtectedKeyName24, _
                         ResourceText.ProtectedKeyName25, ResourceText.ProtectedKeyName26, ResourceText.ProtectedKeyName27, _
                         ResourceText.ProtectedKeyName28, ResourceText.ProtectedKeyName29, ResourceText.ProtectedKeyName30, _
                         ResourceText.ProtectedKeyName31, ResourceText.ProtectedKeyName32, ResourceText.ProtectedKeyName33, _
                         ResourceText.ProtectedKeyName34, ResourceText.ProtectedKeyName35, ResourceText.ProtectedKeyName36, _
                         ResourceText.ProtectedKeyName37, ResourceText.ProtectedKeyName38, ResourceText.ProtectedKeyName39, _
                         ResourceText.ProtectedKeyName40, ResourceText.ProtectedKeyName41, ResourceText.ProtectedKeyName42
                        Return True
                End Select
            End If
            Return False
        End Function
        ''' <summary>
        ''' Builds the result one character at a time. A character that matches neither pattern goes
        ''' through REPLACE_DECODE, and every other character is copied unchanged. Any non-abort
        ''' error gives the empty resource text instead of a partial string.
        ''' </summary>
        Private Function GetCorrectAnsiString(ByVal str As String) As String
            Try
                Dim res As String = ResourceText.EmptyText
                Dim source As String = str
                For Each ch As Char In source
                    If Not IsSafeChar(ch) Then
                        res &= REPLACE_DECODE(CType(ch, String))
                    Else
                        res &= CType(ch, String)
                    End If
                Next
                Return res
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
            Return ResourceText.EmptyText
        End Function

        ''' <summary>
        ''' Rotates ASCII letters by 13 places within their own case and leaves every other code
        ''' unchanged. For example, 'a' (97) becomes 'n' (110), 'n' (110) wraps back to 'a' (97),
        ''' and 'M' (77) becomes 'Z' (90), so applying it twice restores the input.
        ''' </summary>
        Private Function REPLACE_DECODE(ByVal strCharacterToConvert As String) As String
            Try
                Dim result As String = ResourceText.EmptyText
                Dim startIndex As Integer = 0
                Dim endIndex As Integer = strCharacterToConvert.Length - 1
                For i As Integer = startIndex To endIndex

                    Dim currentChar As Char = System.Convert.ToChar(strCharacterToConvert.Substring(i, 1))
                    Dim currentCharacter As Integer = Asc(currentChar)

                    ' The four ranges split a-z and A-Z into halves of 13 letters each, so adding
                    ' or subtracting 13 never leaves the letter's own case range.
                    If currentCharacter >= 97 And currentCharacter <= 109 Then
                        currentCharacter += 13
                    ElseIf currentCharacter >= 110 And currentCharacter <= 122 Then
                        currentCharacter -= 13
                    ElseIf currentCharacter >= 65 And currentCharacter <= 77 Then
                        currentCharacter += 13
                    ElseIf currentCharacter >= 78 And currentCharacter <= 90 Then
                        currentCharacter -= 13
                    End If
                    result &= ChrW(currentCharacter)
                Next
                Return result
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
            Return ResourceText.EmptyText
        End Function
        ''' <summary>
        ''' An empty key is always recorded under the LocalMachine name, whatever hive is passed in.
        ''' </summary>
        Private Sub ScanDrivers(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                If IsEmptyKey(subKey, KeyPath) Then
                    Me.AddRecordWithFlag(ResourceText.LocalMachineName, KeyPath, ResourceText.EmptyText, ResourceText.EmptyText, ResourceText.EmptyKeyCategory, ResourceText.EmptyKeyDescription)
                End If
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
        End Sub
        ''' <summary>
        ''' Depth-first: each child is checked and then its own children, but the key passed in is
        ''' never checked itself. If one child fails, the error is logged and the next child is
        ''' tried; if the names cannot be read, this level ends.
        ''' </summary>
        Private Sub ScanDriversRecursion(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                For Each RegSubKeyName As String In ReadSubKeyNames(subKey, KeyPath)
                    Try
                        Me.ScanDrivers(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                        Me.ScanDriversRecursion(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As System.Exception
                        ErrorReporter.LogError(ex)
                        Continue For
                    End Try
                Next RegSubKeyName
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
                Return
            End Try
        End Sub
        ''' <summary>
        ''' ANDs the inherited flag with this key's result, so once any key in a subtree has more
        ''' than a default value the flag stays false until the caller sets it back to true. An
        ''' error leaves the flag unchanged.
        ''' </summary>
        Private Sub CheckKeyEmpty(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                Me.AllKeysEmpty = Me.AllKeysEmpty And IsDefaultOnlyKey(subKey, KeyPath)
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
        End Sub
        Private Sub CheckKeyEmptyRecursion(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                For Each RegSubKeyName As String In ReadSubKeyNames(subKey, KeyPath)
                    Try
                        Me.CheckKeyEmpty(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                        Me.CheckKeyEmptyRecursion(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As System.Exception
                        ErrorReporter.LogError(ex)
                        Continue For
                    End Try
                Next RegSubKeyName
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
                ' A subtree whose child names cannot be read is counted as not empty, so it is
                ' never reported as an empty key.
                Me.AllKeysEmpty = False
                Return
            End Try
        End Sub
        ''' <summary>
        ''' Opens the key read-only into the shared CurrentSubKey and inspects each value. Only
        ''' String and ExpandString data is read, and other kinds count as empty text. A GUID in the
        ''' name is tested first and a GUID in the data second, so each value yields at most one
        ''' record. If the key cannot be opened, the failure is logged and nothing is reported.
        ''' </summary>
        Private Sub OSSearch(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                GetTipLabel().Text = (ResourceText.WorkingWithKeyText & KeyPath)
                CurrentSubKey = subKey.OpenSubKey(KeyPath, False)
                Dim RegValueName As String
                For Each RegValueName In CurrentSubKey.GetValueNames
                    Try
                        If CurrentSubKey.GetValueKind(RegValueName) = Microsoft.Win32.RegistryValueKind.String _
                        OrElse CurrentSubKey.GetValueKind(RegValueName) = Microsoft.Win32.RegistryValueKind.ExpandString Then
                            CurrentValue = CType(CurrentSubKey.GetValue(RegValueName), String)
                        Else
                            CurrentValue = ResourceText.EmptyText
                        End If
                    Catch ex As System.Exception
                        ErrorReporter.LogError(ex)
                        CurrentValue = ResourceText.EmptyText
                    End Try
                    Try
                        If FileHelper.ContainsGuid(RegValueName) Then
                            Me.AddRecordWithFlag(subKey.Name, KeyPath, RegValueName, CurrentValue, ResourceText.GuidReferenceCategory, ResourceText.GuidReferenceDescription)
                            Me.CheckRunning()
                        ElseIf CurrentValue <> ResourceText.EmptyText AndAlso FileHelper.ContainsGuid(CurrentValue) Then
                            Me.AddRecordWithFlag(subKey.Name, KeyPath, RegValueName, CurrentValue, ResourceText.GuidReferenceCategory, ResourceText.GuidReferenceDescription)
                            Me.CheckRunning()
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As System.Exception
                        ErrorReporter.LogError(ex)
                    End Try
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
                Return
            Finally
                ' Finally runs even after the Return in the catch, so the shared key is closed
                ' before the recursion reuses CurrentSubKey.
                If CurrentSubKey IsNot Nothing Then CurrentSubKey.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Recurses through every child except those ContainDangerKey rejects; a rejected child's
        ''' whole subtree is skipped. Each visited key is first inspected and then descended into.
        ''' </summary>
        Private Sub OSSearchRecursion(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                For Each RegSubKeyName As String In ReadSubKeyNames(subKey, KeyPath)
                    Try
                        If Not ContainDangerKey(KeyPath & ResourceText.PathSeparator & RegSubKeyName) Then
                            GetTipLabel().Text = ResourceText.ScanTheKeyText & KeyPath & ResourceText.PathSeparator & RegSubKeyName
                            CheckRunning()
                            ' An empty KeyPath means the walk is at the hive root, so the bare
                            ' child name is used and no leading separator is added.
                            If KeyPath <> ResourceText.EmptyText Then
                                ' The suffix test uses the lowercased full path. A matching key
                                ' goes to ReportDecodedValues instead of OSSearch, but its
                                ' children are still walked.
                                If (KeyPath & ResourceText.PathSeparator & RegSubKeyName).ToLower.EndsWith(ResourceText.DecodedKeySuffix) Then
                                    ReportDecodedValues(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                                Else
                                    OSSearch(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                                End If
                                OSSearchRecursion(subKey, KeyPath & ResourceText.PathSeparator & RegSubKeyName)
                            Else
                                OSSearch(subKey, RegSubKeyName)
                                OSSearchRecursion(subKey, RegSubKeyName)
                            End If
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As System.Exception
                        ErrorReporter.LogError(ex)
                        Continue For
                    End Try
                Next RegSubKeyName
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
                Return
            End Try
        End Sub
        ''' <summary>
        ''' Checks the root key's own values first, because the recursion only visits its
        ''' descendants.
        ''' </summary>
        Public Sub ScanRootKey(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            OSSearch(subKey, KeyPath)
            OSSearchRecursion(subKey, KeyPath)
        End Sub
        ''' <summary>
        ''' First pass: each key under MachineKeysPath is reported when it and all its descendants
        ''' hold only default values. This relies on AllKeysEmpty being true when the method is
        ''' entered.
        ''' </summary>
        Public Sub ScanMachineKeys()
            GetTipLabel().Text = ResourceText.ScanMachineKeysText
            CheckRunning()
            Try
                CurrentSubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceText.MachineKeysPath, False)
                For Each CurrentName In CurrentSubKey.GetSubKeyNames
                    GetTipLabel().Text = ResourceText.LookingIntoKeyText & CurrentName
                    CheckRunning()
                    CheckKeyEmpty(Microsoft.Win32.Registry.LocalMachine, ResourceText.MachineKeysPrefix & CurrentName)
                    CheckKeyEmptyRecursion(Microsoft.Win32.Registry.LocalMachine, ResourceText.MachineKeysPrefix & CurrentName)
                    If AllKeysEmpty Then
                        Me.AddRecordWithFlag(ResourceText.LocalMachineName, ResourceText.MachineKeysPrefix & CurrentName, ResourceText.EmptyText, ResourceText.EmptyText, ResourceText.EmptyKeyCategory, ResourceText.EmptyKeyDescription)
                    End If
                    ' The flag is reset after every key so that one non-empty key does not mark
                    ' the next one as non-empty.
                    AllKeysEmpty = True
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
                ' A non-abort failure in the first pass returns here, which also skips the device
                ' pass below.
                Return
            End Try
            GetTipLabel().Text = ResourceText.ScanDevicesText
            CheckRunning()
            Try
                CurrentSubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceText.DevicesKeyPath, False)
                For Each CurrentName In CurrentSubKey.GetSubKeyNames
                    GetTipLabel().Text = ResourceText.LookingIntoDeviceText & CurrentName
                    CheckRunning()
                    ' Only the descendants of each device key are checked for emptiness, not the
                    ' device key itself.
                    ScanDriversRecursion(Microsoft.Win32.Registry.LocalMachine, ResourceText.DevicesKeyPrefix & CurrentName)
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
        End Sub
        ''' <summary>
        ''' Decodes value names, not data, and reports a value when its decoded name contains a
        ''' GUID; the decoded name is stored as the record's value. The key is opened with write
        ''' access, so if that is refused the error is logged and none of its values are reported.
        ''' </summary>
        Public Sub ReportDecodedValues(ByVal subKey As Microsoft.Win32.RegistryKey, ByVal KeyPath As String)
            Try
                CurrentSubKey = subKey.OpenSubKey(KeyPath, True)
                For Each CurrentName In CurrentSubKey.GetValueNames
                    GetTipLabel().Text = ResourceText.ReadingValueText & KeyPath & ResourceText.PathSeparator & CurrentName
                    CheckRunning()
                    Try
                        CurrentValue = GetCorrectAnsiString(CurrentName)
                        If FileHelper.ContainsGuid(CurrentValue) Then
                            Me.AddRecordWithFlag(subKey.Name, KeyPath, CurrentName, CurrentValue, ResourceText.GuidReferenceCategory, ResourceText.GuidReferenceDescription)
                        End If
                    Catch ex As System.Exception
                        ErrorReporter.LogError(ex)
                    End Try
                Next

            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            Finally
                If CurrentSubKey IsNot Nothing Then CurrentSubKey.Close()
            End Try
        End Sub
    End Class
End Namespace
