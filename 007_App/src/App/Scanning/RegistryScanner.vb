' Walks parts of the Windows registry and reports values whose name or string data is a path that
' PathUtilities.IsMissingPath flags, plus keys that hold no values. StartScan first runs
' ScanMachineKeys, which reports whole subtrees without values and then, in a second pass, keys
' accepted by the base-class check HasOnlyEmptyDefault. It then calls ScanKey on one CurrentUser
' key and one LocalMachine key, which recurse through subkeys. IsNotRegistryCleanKey decides which
' subkeys are skipped, and each visited key goes either to CheckingSerialNamesRegistryKeyOk or,
' when its path ends with a given text, to ScanStringValues, which ROT13-decodes value names
' first. The methods share the open key KeyIsFromKeyCleanSystem, the current value text and the
' _ExistKeySerialNumbers flag, so calls must not overlap; the scanning handlers rethrow
' AbortSignal so a stop request ends the whole walk, while other exceptions are reported and the
' walk goes on.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32

Namespace App.Scanning

    ''' <summary>
    ''' Scanner vyhledávající v registru zastaralé klíče a hodnoty, které odkazují na neexistující cesty.
    ''' </summary>
    Partial Public Class RegistryScanner
        Inherits RegistryScanBase

#Region " Konstruktory "

        Public Sub New()
            MyBase.New()

            ' Active is a base-class member; the scanner is switched on as soon as it is
            ' constructed.
            Active = True

        End Sub

#End Region ' Konstruktory

        ''' <summary>
        ''' Převede znak po znaku řetězec, přičemž znaky, které nevyhovují <see cref="M:RegistryScanner.IsPlainLetter(System.Char)" />,
        ''' projdou metodou <see cref="M:RegistryScanner.ROT13(System.String)" />.
        ''' </summary>
        ''' <param name="s">Řetězec k převodu.</param>
        ''' <returns>Převedený řetězec.</returns>
        Private Function CryptToRot13Multi(ByVal s As String) As String
            ' Builds the result one character at a time. Characters that fail IsPlainLetter each
            ' go through ROT13 as a one-character string, and all others are copied unchanged.
            Dim result As String
            Dim pstr2crypt As Char

            Try
                result = ResourceText.bxu()

                ' An empty input skips the loop and returns the starting text from bxu().
                For Each pstr2crypt In s
                    If IsPlainLetter(pstr2crypt) = False Then
                        result &= ROT13(CStr(pstr2crypt))
                    Else
                        result &= CStr(pstr2crypt)
                    End If
                Next pstr2crypt

                Return result

            Catch ex As AbortSignal
                Throw

            Catch ex As Exception
                ' On any failure other than AbortSignal, the partial result is dropped and the
                ' caller gets the same starting text as for an empty input.
                ErrorReporter.Report(ex)
                Return ResourceText.bxu()

            End Try

        End Function

        ''' <summary>
        ''' Returns True when either regex test accepts the character. If a test throws, the error
        ''' is reported and the result stays False.
        ''' </summary>
        Public Shared Function IsPlainLetter(ByVal s As Char) As Boolean
            Dim result As Boolean = False
            Try
                If IsSymbolChar(s) = True Then
                    Return True
                ElseIf IsLetterChar(s) = True Then
                    Return True
                End If

                result = False

            Catch ex As AbortSignal
                Throw

            Catch ex As Exception
                ErrorReporter.Report(ex)

            End Try

            Return result

        End Function

        ''' <summary>
        ''' Wraps the character in a one-character string and tests it against the pattern from
        ''' ejz(); the result is exactly what Regex.IsMatch returns.
        ''' </summary>
        Public Shared Function IsSymbolChar(s As Char) As Boolean

            If Regex.IsMatch(s.ToString, ResourceText.ejz()) Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Same approach as IsSymbolChar, but with the pattern from ejy().
        ''' </summary>
        Public Shared Function IsLetterChar(s As Char) As Boolean

            If Regex.IsMatch(s.ToString, ResourceText.ejy()) Then
                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' Zjistí, zda se má klíč při prohledávání vynechat.
        ''' </summary>
        ''' <param name="keyFullPath">Cesta ke zkoumanému klíči.</param>
        ''' <returns><value>True</value>, pokud se má klíč vynechat, jinak <value>False</value>.</returns>
        Private Function IsNotRegistryCleanKey(ByVal keyFullPath As String) As Boolean
            Dim classResult As Boolean

            ' Lowercasing happens once here, so every comparison below uses the lowered path.
            keyFullPath = keyFullPath.ToLower

            ' Paths that contain this text are always skipped. Other paths are skipped only when
            ' they equal one of the texts listed below.
            classResult = Not keyFullPath.Contains(ResourceText.cpu())
            ' A path that contains the cpu() text is skipped before any of the equality checks
            ' run.
            If classResult = False Then
                Return True
            Else
                ' The four grouped tests are joined by OrElse, so the path is skipped when it
                ' equals any single listed text; each Not(... <> ... AndAlso ...) group is True as
                ' soon as one text in it matches.
                classResult = Not (keyFullPath.ToLower <> ResourceText.eii() _
                             AndAlso keyFullPath <> ResourceText.eij() _
                             AndAlso keyFullPath <> ResourceText.eik() _
                             AndAlso keyFullPath <> ResourceText.eil() _
                             AndAlso keyFullPath <> ResourceText.eim() _
                             AndAlso keyFullPath <> ResourceText.ein() _
                             AndAlso keyFullPath <> ResourceText.eio() _
                             AndAlso keyFullPath <> ResourceText.eip() _
                             AndAlso keyFullPath <> ResourceText.eiq() _
                             AndAlso keyFullPath <> ResourceText.eir() _
                             AndAlso keyFullPath <> ResourceText.eis() _
                             AndAlso keyFullPath <> ResourceText.eit() _
                             AndAlso keyFullPath <> ResourceText.eiu() _
                             AndAlso keyFullPath <> ResourceText.eiv() _
                             AndAlso keyFullPath <> ResourceText.eiw() _
                             AndAlso keyFullPath <> ResourceText.eix()) _
                             OrElse _
                             Not (keyFullPath <> ResourceText.eiy() _
                             AndAlso keyFullPath <> ResourceText.eiz() _
                             AndAlso keyFullPath <> ResourceText.eja() _
                             AndAlso keyFullPath <> ResourceText.ejb() _
                             AndAlso keyFullPath <> ResourceText.ejc() _
                             AndAlso keyFullPath <> ResourceText.ejd() _
                             AndAlso keyFullPath <> ResourceText.eje() _
                             AndAlso keyFullPath <> ResourceText.ejf() _
                             AndAlso keyFullPath <> ResourceText.ejg() _
                             AndAlso keyFullPath <> ResourceText.ejh() _
                             AndAlso keyFullPath <> ResourceText.eji() _
                             AndAlso keyFullPath <> ResourceText.ejj() _
                             AndAlso keyFullPath <> ResourceText.ejk() _
                             AndAlso keyFullPath <> ResourceText.ejl() _
                             AndAlso keyFullPath <> ResourceText.ejm() _
                             AndAlso keyFullPath <> ResourceText.ejn()) _
                             OrElse _
                             Not (keyFullPath <> ResourceText.ejo() _
                             AndAlso keyFullPath <> ResourceText.ejp() _
                             AndAlso keyFullPath <> ResourceText.ejq() _
                             AndAlso keyFullPath <> ResourceText.ejr()) _
                             OrElse _
                             Not (keyFullPath <> ResourceText.ejs() _
                             AndAlso keyFullPath <> ResourceText.ejt() _
                             AndAlso keyFullPath <> ResourceText.eju() _
                             AndAlso keyFullPath <> ResourceText.ejv()) _
                             OrElse _
                             (keyFullPath = ResourceText.ejw() _
                             OrElse keyFullPath = ResourceText.ejx())

                ' Here True means skip the key. AnalyzerRegistryIsApplyCheck only descends into
                ' keys for which this returns False.
                If classResult = False Then
                    Return False
                Else
                    Return True
                End If
            End If

        End Function

        ''' <summary>
        ''' Převede řetězec šifrou ROT13.
        ''' </summary>
        ''' <param name="s">Řetězec k převodu.</param>
        ''' <returns>Převedený řetězec.</returns>
        Private Function ROT13(ByVal s As String) As String
            ' Maps each character through its character code. Lowercase a-m (97-109) and uppercase
            ' A-M (65-77) move up 13, and n-z (110-122) and N-Z (78-90) move down 13. For example,
            ' "a" (97) becomes 110 "n", and "N" (78) becomes 65 "A".
            Dim index As Integer, length As Integer, prot13chars As Char
            Dim rot13chars As Integer, result As String

            Try
                result = ResourceText.bxu()
                ' The upper bound is inclusive, so an empty string gives -1 and the loop body
                ' never runs.
                length = s.Length - 1
                index = 0

                While index <= length
                    prot13chars = Convert.ToChar(s.Substring(index, 1))
                    rot13chars = Asc(prot13chars)

                    If rot13chars >= 97 And rot13chars <= 109 Then
                        rot13chars += 13
                    ElseIf rot13chars >= 110 And rot13chars <= 122 Then
                        rot13chars -= 13
                    ElseIf rot13chars >= 65 And rot13chars <= 77 Then
                        rot13chars += 13
                    ElseIf rot13chars >= 78 And rot13chars <= 90 Then
                        rot13chars -= 13
                    End If

                    ' Codes outside the four letter ranges are written back unchanged, so digits
                    ' and punctuation survive.
                    result &= ChrW(rot13chars)

                    index += 1
                End While

                Return result

            Catch ex As AbortSignal
                Throw

            Catch ex As Exception
                ErrorReporter.Report(ex)
                ' Any failure other than AbortSignal returns the bxu() starting text, not a
                ' partial result.
                Return ResourceText.bxu()

            End Try

        End Function

        ''' <summary>
        ''' Opens the key only for the length of the call; Using disposes it even when
        ''' GetSubKeyNames throws. If OpenSubKey returns Nothing because the key is missing, the
        ''' call throws, and callers catch and report that.
        ''' </summary>
        Private Shared Function ReadSubKeyNames(root As RegistryKey, keyPath As String, writable As Boolean) As String()
            Using subKey As RegistryKey = root.OpenSubKey(keyPath, writable)
                Return subKey.GetSubKeyNames
            End Using
        End Function

        Private Sub RegistryCheckPresentBadPathsInOptionsFunctionKey(kRegistryOa As RegistryKey, keyPath As String)
            Try

                ' keyPath has already been joined onto the LocalMachine path by the caller. The
                ' finding uses the cpk() label instead of kRegistryOa.Name, and empty value name
                ' and data.
                If HasOnlyEmptyDefault(kRegistryOa, keyPath) Then
                    ReportFindingWithDetail(ResourceText.cpk(), keyPath, ResourceText.bxu(), ResourceText.bxu(), ResourceText.eia(), ResourceText.eib())
                End If

            Catch ex As AbortSignal
                Throw

            Catch ex As Exception
                ErrorReporter.Report(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Depth-first walk. Each child is checked first and then recursed into, so every level
        ''' below the starting key is checked, but the starting key itself is not.
        ''' </summary>
        Private Sub RegistryCheckPresentBadPathsInOptionsSysKey(kRegistry As RegistryKey, keypath As String)
            Dim ex As Exception
            Try
                Dim classOptionsSubkeysubku As String
                For Each classOptionsSubkeysubku In ReadSubKeyNames(kRegistry, keypath, False)
                    ' Wrapping each child in its own try lets one unreadable subkey be reported
                    ' without stopping its siblings.
                    Try
                        RegistryCheckPresentBadPathsInOptionsFunctionKey(kRegistry, keypath & ResourceText.bzn() & classOptionsSubkeysubku)

                        RegistryCheckPresentBadPathsInOptionsSysKey(kRegistry, keypath & ResourceText.bzn() & classOptionsSubkeysubku)

                    Catch abort As AbortSignal
                        Throw

                    Catch ex
                        ErrorReporter.Report(ex)

                    End Try
                Next
            Catch abort As AbortSignal
                Throw

            Catch ex
                ErrorReporter.Report(ex)

            End Try

        End Sub

        ''' <summary>
        ''' ANDs the result into the shared flag. Once any key in the subtree has values, the flag
        ''' stays False until ScanMachineKeys sets it back to True.
        ''' </summary>
        Private Sub CheckKeyHasNoValues(kRegistry As RegistryKey, keyPath As String)
            Try
                _ExistKeySerialNumbers = _ExistKeySerialNumbers And HasNoValues(kRegistry, keyPath)

            Catch ex As AbortSignal
                Throw

            Catch ex As Exception
                ErrorReporter.Report(ex)

            End Try

        End Sub

        Private Sub CheckSubKeysHaveNoValues(kRegistry As RegistryKey, keypath As String)
            Dim ex As Exception
            Try
                Dim classOptionsSubkeysubku As String
                For Each classOptionsSubkeysubku In ReadSubKeyNames(kRegistry, keypath, False)
                    Try
                        ' Same depth-first order as RegistryCheckPresentBadPathsInOptionsSysKey,
                        ' applied to the values-present check.
                        CheckKeyHasNoValues(kRegistry, keypath & ResourceText.bzn() & classOptionsSubkeysubku)

                        CheckSubKeysHaveNoValues(kRegistry, keypath & ResourceText.bzn() & classOptionsSubkeysubku)

                    Catch abort As AbortSignal
                        Throw

                    Catch ex
                        ErrorReporter.Report(ex)

                    End Try
                Next
            Catch abort As AbortSignal
                Throw

            Catch ex
                ErrorReporter.Report(ex)
                ' If the subkey list itself cannot be read, the subtree is treated as not empty,
                ' so no finding is raised for a key that was only partly read.
                _ExistKeySerialNumbers = False

            End Try

        End Sub

        ''' <summary>
        ''' Checks the values of the single key at keyPath, without recursing. It reports a value
        ''' when its name is a missing path, or, failing that, when its string data is.
        ''' </summary>
        Private Sub CheckingSerialNamesRegistryKeyOk(kRegistry As RegistryKey, keyPath As String)
            Try
                GetStatusLabel().Text = ResourceText.cnj() & keyPath

                ' The previous key held in the shared field is closed before the field is pointed
                ' at a new key.
                If KeyIsFromKeyCleanSystem IsNot Nothing Then
                    KeyIsFromKeyCleanSystem.Close()
                End If
                KeyIsFromKeyCleanSystem = kRegistry.OpenSubKey(keyPath, False)

                Dim selectValueSubKey As String

                ' GetValueNames is read once, before the loop, so the field's key must stay open
                ' while the loop runs; nothing inside the loop reopens it.
                For Each selectValueSubKey In KeyIsFromKeyCleanSystem.GetValueNames
                    Try
                        ' Only String and ExpandString data can hold a path. Other kinds and
                        ' failed reads leave the current value at the bxu() text, which the data
                        ' check below then skips.
                        If KeyIsFromKeyCleanSystem.GetValueKind(selectValueSubKey) <> RegistryValueKind.String _
                           AndAlso KeyIsFromKeyCleanSystem.GetValueKind(selectValueSubKey) <> RegistryValueKind.ExpandString Then
                            KeyIsFromKeyCleanSystemValueCurrent = ResourceText.bxu()
                        Else
                            KeyIsFromKeyCleanSystemValueCurrent = CStr(KeyIsFromKeyCleanSystem.GetValue(selectValueSubKey))
                        End If
                    Catch ex As Exception
                        ErrorReporter.Report(ex)
                        KeyIsFromKeyCleanSystemValueCurrent = ResourceText.bxu()
                    End Try

                    Try
                        ' When the name itself is a missing path, the data is not tested, so each
                        ' value produces at most one finding.
                        If PathUtilities.IsMissingPath(selectValueSubKey) Then
                            ReportFindingWithDetail(kRegistry.Name, keyPath, selectValueSubKey, KeyIsFromKeyCleanSystemValueCurrent, ResourceText.ehv(), ResourceText.dhd())
                            ' Gives a stop request a chance to end the scan right after each
                            ' finding.
                            ThrowIfStopped()

                        Else
                            If KeyIsFromKeyCleanSystemValueCurrent <> ResourceText.bxu() _
                            AndAlso PathUtilities.IsMissingPath(KeyIsFromKeyCleanSystemValueCurrent) Then
                                ReportFindingWithDetail(kRegistry.Name, keyPath, selectValueSubKey, KeyIsFromKeyCleanSystemValueCurrent, ResourceText.ehv(), ResourceText.dhd())
                                ThrowIfStopped()
                            End If
                        End If
                    Catch ex As AbortSignal
                        Throw
                    Catch ex As Exception
                        ErrorReporter.Report(ex)
                    End Try
                Next
            Catch ex As AbortSignal
                Throw

            Catch ex As Exception
                ErrorReporter.Report(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Recursive walk over the subkeys of keyPath. It does not check keyPath's own values;
        ''' ScanKey does that before calling this.
        ''' </summary>
        Private Sub AnalyzerRegistryIsApplyCheck(kRegistry As RegistryKey, keyPath As String)
            Dim classOptionsSubkeysubkusubku As String
            Dim ex As Exception
            Dim keyPathSpeed As Boolean
            Try

                ' The key is opened for reading. If that fails, the error is reported and none of
                ' its subkeys are scanned.
                For Each classOptionsSubkeysubkusubku In ReadSubKeyNames(kRegistry, keyPath, False)

                    Try
                        ' Kontrola, zda se klíč nemá vynechat
                        keyPathSpeed = IsNotRegistryCleanKey(keyPath & ResourceText.bzn() & classOptionsSubkeysubkusubku)
                        ' Skipped keys are not descended into, so their whole subtree is left out.
                        If keyPathSpeed = False Then

                            GetStatusLabel().Text = ResourceText.cnj() & keyPath & ResourceText.bzn() & classOptionsSubkeysubkusubku
                            ThrowIfStopped()

                            ' When keyPath equals the bxu() text (the root), the child name is
                            ' used on its own as its path instead of being joined with the bzn()
                            ' separator.
                            If keyPath <> ResourceText.bxu() Then

                                ' A path ending with the eih() text routes to ScanStringValues,
                                ' which decodes value names with ROT13. Any other key goes to
                                ' CheckingSerialNamesRegistryKeyOk; both branches then recurse.
                                If (keyPath & ResourceText.bzn() & classOptionsSubkeysubkusubku) _
                                    .ToLower.EndsWith(ResourceText.eih()) Then
                                    ScanStringValues(kRegistry, keyPath & ResourceText.bzn() & classOptionsSubkeysubkusubku)
                                Else
                                    CheckingSerialNamesRegistryKeyOk(kRegistry, keyPath & ResourceText.bzn() & classOptionsSubkeysubkusubku)
                                End If

                                AnalyzerRegistryIsApplyCheck(kRegistry, keyPath & ResourceText.bzn() & classOptionsSubkeysubkusubku)
                            Else

                                CheckingSerialNamesRegistryKeyOk(kRegistry, classOptionsSubkeysubkusubku)
                                AnalyzerRegistryIsApplyCheck(kRegistry, classOptionsSubkeysubkusubku)
                            End If
                        End If

                    Catch abort As AbortSignal
                        Throw

                    Catch ex
                        ' Failures in one child are reported here so the loop moves on to the next
                        ' sibling.
                        ErrorReporter.Report(ex)

                    End Try
                Next classOptionsSubkeysubkusubku
            Catch abort As AbortSignal
                Throw

            Catch ex
                ErrorReporter.Report(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Spustí prohledávání registru.
        ''' </summary>
        Protected Overrides Sub StartScan()

            ' The order matters: an AbortSignal from ScanMachineKeys propagates out of StartScan,
            ' so neither ScanKey call runs.
            ScanMachineKeys()

            ScanKey(Microsoft.Win32.Registry.CurrentUser, ResourceText.eig())
            ScanKey(Microsoft.Win32.Registry.LocalMachine, ResourceText.cpn())

        End Sub

        ''' <summary>
        ''' Zkontroluje hodnoty zadaného klíče a rekurzivně i jeho podklíče.
        ''' </summary>
        Public Sub ScanKey(kRegistry As RegistryKey, keyPath As String)

            ' Checks the starting key's own values first, because AnalyzerRegistryIsApplyCheck
            ' only visits its descendants.
            CheckingSerialNamesRegistryKeyOk(kRegistry, keyPath)
            AnalyzerRegistryIsApplyCheck(kRegistry, keyPath)

        End Sub

        ''' <summary>
        ''' Vyhledá prázdné klíče ve větvi HKEY_LOCAL_MACHINE.
        ''' </summary>
        Public Sub ScanMachineKeys()

            ' Hlášení do hlavního okna
            GetStatusLabel().Text = ResourceText.ehw()
            ThrowIfStopped()

            Dim classOptionsSubkeysubkuvy() As String
            Dim ex As Exception
            Dim classOptionsSubkeysubkuvysubku() As String

            Try
                ' Phase one: each direct subkey of the ehx() key is tested with its whole subtree,
                ' joined onto the ehz() prefix.
                KeyIsFromKeyCleanSystem = _
                    Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceText.ehx(), False)

                classOptionsSubkeysubkuvy = KeyIsFromKeyCleanSystem.GetSubKeyNames
                For Each ValueInfoKeySerialNumbers In classOptionsSubkeysubkuvy

                    ' Hlášení do hlavního okna
                    GetStatusLabel().Text = ResourceText.ehy() _
                         & ValueInfoKeySerialNumbers
                    ThrowIfStopped()

                    ' Both checks AND into _ExistKeySerialNumbers, so the flag is still True
                    ' afterwards only if the key and every descendant have no values and the walk
                    ' did not fail.
                    CheckKeyHasNoValues( _
                        Microsoft.Win32.Registry.LocalMachine, _
                                    ResourceText.ehz() _
                        & ValueInfoKeySerialNumbers)

                    CheckSubKeysHaveNoValues( _
                        Microsoft.Win32.Registry.LocalMachine, _
                                    ResourceText.ehz() _
                        & ValueInfoKeySerialNumbers)

                    ' A True flag means the subtree held no values at all, and it is reported
                    ' under the cpk() label.
                    If _ExistKeySerialNumbers = True Then
                        ReportFindingWithDetail(ResourceText.cpk(), ResourceText.ehz() _
                            & ValueInfoKeySerialNumbers, ResourceText.bxu(), ResourceText.bxu(), ResourceText.eia(), ResourceText.eib())
                    End If

                    ' Reset for the next subkey. Without this, one non-empty subkey would stop
                    ' every later subkey from being reported.
                    _ExistKeySerialNumbers = True
                Next

            Catch abort As AbortSignal
                Throw

            Catch ex
                ErrorReporter.Report(ex)

                ' If phase one fails outside the per-key checks, the sub returns and phase two is
                ' not run.
                Exit Sub

            End Try

            ' Hlášení do hlavního okna
            GetStatusLabel().Text = ResourceText.eic()
            ThrowIfStopped()

            Try
                ' Phase two: each subkey of the eid() key, joined onto the eif() prefix, has its
                ' descendants checked with HasOnlyEmptyDefault.
                KeyIsFromKeyCleanSystem = _
                    Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceText.eid(), False)

                classOptionsSubkeysubkuvysubku = _
                    KeyIsFromKeyCleanSystem.GetSubKeyNames
                For Each ValueInfoKeySerialNumbers In classOptionsSubkeysubkuvysubku

                    ' Hlášení do hlavního okna
                    GetStatusLabel().Text = ResourceText.eie() _
                         & ValueInfoKeySerialNumbers
                    ThrowIfStopped()

                    RegistryCheckPresentBadPathsInOptionsSysKey( _
                        Microsoft.Win32.Registry.LocalMachine, _
                                    ResourceText.eif() _
                        & ValueInfoKeySerialNumbers)
                Next

            Catch abort As AbortSignal
                Throw

            Catch ex
                ErrorReporter.Report(ex)

            End Try

        End Sub

        ''' <summary>
        ''' Zkontroluje jména hodnot zadaného klíče zakódovaná šifrou ROT13.
        ''' </summary>
        Public Sub ScanStringValues(kSystemRoot As RegistryKey, keyPath As String)

            Dim classOptionsSubkeysubkuvysubku() As String
            Dim ex As Exception

            Try
                ' The previous key in the shared field is closed before a new key is opened into
                ' it.
                If KeyIsFromKeyCleanSystem IsNot Nothing Then
                    KeyIsFromKeyCleanSystem.Close()
                End If
                ' Opened for writing, so a key that cannot be opened that way is reported and its
                ' values are not checked.
                KeyIsFromKeyCleanSystem = _
                    kSystemRoot.OpenSubKey(keyPath, True)

                classOptionsSubkeysubkuvysubku = _
                        KeyIsFromKeyCleanSystem.GetValueNames

                For Each ValueInfoKeySerialNumbers In classOptionsSubkeysubkuvysubku

                    ' Zobrazovaná cesta ke zkoumané hodnotě
                    GetStatusLabel().Text = ResourceText.cnj() & keyPath _
                         & ResourceText.bzn() & ValueInfoKeySerialNumbers
                    ThrowIfStopped()

                    Try
                        ' CryptToRot13Multi applies ROT13 only to characters that fail
                        ' IsPlainLetter. The decoded text is stored in the shared current-value
                        ' field, and the finding carries the original name alongside it.
                        KeyIsFromKeyCleanSystemValueCurrent = CryptToRot13Multi(ValueInfoKeySerialNumbers)

                        ' Only the decoded name is tested; the values' data is never read here.
                        If PathUtilities.IsMissingPath(KeyIsFromKeyCleanSystemValueCurrent) Then
                            ReportFindingWithDetail(kSystemRoot.Name, keyPath, _
                                                    ValueInfoKeySerialNumbers, _
                                                    KeyIsFromKeyCleanSystemValueCurrent, _
                                                    ResourceText.ehv(), ResourceText.dhd())
                        End If

                    Catch ex
                        ' This handler also catches exceptions raised while testing a single
                        ' value, so that value is reported and the loop continues. The stop check
                        ' on the status line above runs outside it, so an AbortSignal from there
                        ' still reaches the outer handler.
                        ErrorReporter.Report(ex)

                    End Try

                Next
            Catch abort As AbortSignal
                Throw

            Catch ex
                ErrorReporter.Report(ex)

            End Try

        End Sub

    End Class

End Namespace
