' Scans the registry and reports what it finds as Finding objects through the FoundOrRemoved event
' inherited from ScannerBase. RegistryScanBase supplies the shared helpers: two tests of whether a
' subkey is empty, and ReportFinding, which passes findings through FindingFilter.
' SoftwareValueScanner reports values of one HKEY_LOCAL_MACHINE key whose data passes
' PathUtilities.Exists. SoftwareKeyScanner reports top-level software keys, first in
' HKEY_LOCAL_MACHINE and then in HKEY_CURRENT_USER, whose whole subtree holds no values. Both run
' from ScanWorker and call ThrowIfStopped between steps, so an AbortSignal can end the scan.
Imports Microsoft.Win32
Imports System.IO

Namespace App.Scanning

    ''' <summary>
    '''     Bazovy iterator prohledavajici registry
    ''' </summary>
    ''' <remarks></remarks>
    Public MustInherit Class RegistryScanBase
        Inherits ScannerBase(Of Finding)

        ''' <summary>
        ''' Key that a subclass is scanning. Each scan method opens it, loops over it and closes it
        ''' in its Finally.
        ''' </summary>
        Protected currentKey As RegistryKey
        ''' <summary>
        ''' Name of the current value or subkey, assigned directly by the For Each loops.
        ''' </summary>
        Protected currentName As String
        ''' <summary>
        ''' When True, every finding that passes the filter is flagged IsNew before it is raised.
        ''' </summary>
        Protected markAsNew As Boolean

#Region " Vlastni metody "

        ''' <summary>
        '''     Zjisti, zda dany klic nema podklice a obsahuje nejvys prazdnou vychozi hodnotu
        ''' </summary>
        ''' <param name="par"></param>
        ''' <param name="subkey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Function HasOnlyEmptyDefault(ByVal par As RegistryKey, ByVal subkey As String) As Boolean

            ' Locks on the type object, so these checks run one at a time across every instance of
            ' every scanner subclass.
            SyncLock GetType(RegistryScanBase)

                Try

                    ' Opened read-only. A missing subkey yields Nothing, so the property access
                    ' below throws, and the general Catch turns that into False.
                    Using actSubKey As RegistryKey = par.OpenSubKey(subkey, False)
                        If actSubKey.SubKeyCount <> 0 Then
                            Return False
                        End If

                        ' Fails on two or more values, or when the value named by
                        ' ResourceText.EmptyText() holds anything other than that same text. The
                        ' fallback lets an absent value pass this test.
                        If actSubKey.ValueCount >= 2 OrElse Not (actSubKey.GetValue(ResourceText.EmptyText(), ResourceText.EmptyText()) = ResourceText.EmptyText()) Then
                            Return False
                        End If

                        ' Projdeme vsechny hodnoty
                        For Each act As String In actSubKey.GetValueNames()
                            ' Any value with a different name fails, so only a single value under
                            ' the EmptyText name can survive.
                            If (act = ResourceText.EmptyText()) = False Then
                                Return False
                            End If
                        Next

                        Return True
                    End Using

                Catch ex As AbortSignal
                    ' AbortSignal is rethrown so that a stop request ends the whole scan instead
                    ' of being logged as a failed check.
                    Throw
                Catch ex As Exception
                    ' Any other error, such as denied access, counts as not empty.
                    ErrorReporter.Log(ex)
                    Return False
                End Try

            End SyncLock

        End Function

        ''' <summary>
        '''     Zjisti, zda dany klic neobsahuje zadne hodnoty
        ''' </summary>
        ''' <param name="par"></param>
        ''' <param name="subkey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Function HasNoValues(ByVal par As RegistryKey, ByVal subkey As String) As Boolean

            SyncLock GetType(RegistryScanBase)

                Try

                    Using actSubKey As RegistryKey = par.OpenSubKey(subkey, False)
                    ' Unlike HasOnlyEmptyDefault, this method handles a missing subkey directly.
                    ' Subkeys are not examined, so callers walk the subtree themselves.
                    If actSubKey Is Nothing Then
                        Return False
                    End If

                    ' Here the value named by EmptyText must be absent altogether, so a key with
                    ' one value fails either here or in the name loop below.
                    If actSubKey.ValueCount >= 2 OrElse actSubKey.GetValue(ResourceText.EmptyText(), Nothing) IsNot Nothing Then
                        Return False
                    End If

                    ' Projdeme vsechny hodnoty
                    For Each act As String In actSubKey.GetValueNames()
                        If (act = ResourceText.EmptyText()) = False Then
                            Return False
                        End If
                    Next

                    Return True
                    End Using

                Catch ex As AbortSignal
                    Throw
                Catch ex As Exception
                    ErrorReporter.Log(ex)
                    Return False
                End Try

            End SyncLock

        End Function

        ''' <summary>
        '''     Vytvori nalez a oznami ho
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub ReportFinding(ByVal prod As String, ByVal subKey As String, ByVal value As String, ByVal content As String, ByVal toolName As String)

            ' The Finding is built before filtering, and a rejected finding is dropped.
            Dim finding As New Finding(prod, subKey, value, content, toolName)

            ' Only the product and the key path reach the filter, so every value under an accepted
            ' key is judged alike.
            If FindingFilter.Accepts(prod, subKey) = True Then
                If markAsNew Then
                    finding.IsNew = True
                End If
                RaiseFoundOrRemoved(finding)
            End If

        End Sub

        ''' <summary>
        '''     Vytvori nalez s dodatecnym parametrem a oznami ho
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub ReportFinding(ByVal prod As String, ByVal subKey As String, ByVal value As String, ByVal content As String, ByVal toolName As String, ByVal toolVersion As String)

            Dim finding As New Finding(prod, subKey, value, content, toolName, toolVersion)

            If FindingFilter.Accepts(prod, subKey) = True Then
                If markAsNew Then
                    finding.IsNew = True
                End If
                RaiseFoundOrRemoved(finding)
            End If

        End Sub

#End Region

        Protected Sub New()

        End Sub

    End Class

    ''' <summary>
    '''     Iterator prochazejici hodnoty jednoho klice
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SoftwareValueScanner
        Inherits RegistryScanBase

        ''' <summary>
        ''' Run by ScanWorker after it has created the status label.
        ''' </summary>
        Protected Overrides Sub StartScan()

            ScanValues()

        End Sub

        ''' <summary>
        '''     Projde hodnoty klice a nahlasi ty, ktere ukazuji na existujici soubor
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ScanValues()

            ' ScanValues is public but needs a status label, which ScanWorker creates before
            ' StartScan, or which SetStatusLabel supplies.
            GetStatusLabel().Text = ResourceText.ScanningValues()
            GetStatusLabel().Refresh()
            ' Checkpoint: throws AbortSignal once StopScanning has cleared the running flag.
            ThrowIfStopped()

            Try

                ' If the key is missing, GetValueNames throws on Nothing. The outer Catch logs it
                ' and nothing is reported.
                currentKey = Registry.LocalMachine.OpenSubKey(ResourceText.SoftwareValuesKey())

                For Each currentName In currentKey.GetValueNames()
                    GetStatusLabel().Text = ResourceText.CheckingValue() & currentName
                    GetStatusLabel().Refresh()
                    ThrowIfStopped()
                    Dim content As String
                    Try
                        ' CStr throws for data that does not convert to text, such as binary
                        ' values. The inner Catch logs it and moves on to the next value.
                        content = CStr(currentKey.GetValue(currentName, ResourceText.EmptyText()))
                        If PathUtilities.Exists(content) Then
                            ReportFinding(ResourceText.MachineProduct(), ResourceText.SoftwareValuesKey(), currentName, content, ResourceText.ValueToolName())
                        Else
                            ' Data that does not exist as given is retried below the parent of the
                            ' system folder. For example, with a system folder of
                            ' C:\Windows\System32, the data is joined to C:\Windows by
                            ' ResourceText.PathSeparator().
                            If PathUtilities.Exists(String.Concat(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), ResourceText.PathSeparator(), content)) Then
                                ReportFinding(ResourceText.MachineProduct(), ResourceText.SoftwareValuesKey(), currentName, content, ResourceText.ValueToolName())
                            End If
                        End If
                    Catch ex As AbortSignal
                        ' Within each value, an error is logged and that value is skipped, but a
                        ' stop request still propagates.
                        Throw
                    Catch ex As Exception
                        ErrorReporter.Log(ex)
                    End Try
                Next

            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.Log(ex)
            Finally
                ' Skipped when OpenSubKey returned Nothing. Otherwise the key is closed even after
                ' an abort.
                If currentKey IsNot Nothing Then
                    currentKey.Close()
                End If
            End Try

        End Sub

        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    '''     Iterator prochazejici podklice softwaru v HKEY_LOCAL_MACHINE a HKEY_CURRENT_USER
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SoftwareKeyScanner
        Inherits RegistryScanBase

        ''' <summary>
        ''' Accumulates HasNoValues results over one top-level key's subtree. True means no value
        ''' has been found yet.
        ''' </summary>
        Private foundAny As Boolean = True

        ''' <summary>
        '''     Zkontroluje jeden klic
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckKey(ByVal mainActKey As RegistryKey, ByVal fullKey As String)
            Try

                ThrowIfStopped()
                GetStatusLabel().Text = ResourceText.CheckingKey() & fullKey
                GetStatusLabel().Refresh()
                ' And does not short-circuit, so HasNoValues still runs. Once one key holds a
                ' value, the flag stays False for the rest of the subtree.
                foundAny = foundAny And HasNoValues(mainActKey, fullKey)

            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.Log(ex)
            End Try

        End Sub

        ''' <summary>
        '''     Rekurzivne zkontroluje vsechny podklice
        ''' </summary>
        ''' <param name="mainActKey"></param>
        ''' <param name="strom"></param>
        ''' <remarks></remarks>
        Private Sub CheckSubKeys(ByVal mainActKey As RegistryKey, ByVal strom As String)

            Dim absTree As RegistryKey = Nothing
            Dim oneContent As String

            Try

                ' A path containing ResourceText.SkippedKeyPart() is left out together with its
                ' subtree, and foundAny is left unchanged.
                If strom.Contains(ResourceText.SkippedKeyPart()) = True Then

                    Exit Sub

                End If

                ' Otevreni daneho klice
                absTree = mainActKey.OpenSubKey(strom)

                ' A subkey that cannot be opened adds nothing to the result.
                If absTree Is Nothing = True Then
                    Exit Sub
                End If

                For Each oneContent In absTree.GetSubKeyNames()

                    Try

                        ThrowIfStopped()
                        GetStatusLabel().Text = ResourceText.CheckingKey() & strom & ResourceText.KeySeparator() & oneContent
                        GetStatusLabel().Refresh()

                        ' Each path is opened again from the root key, not from absTree, so strom
                        ' is always the full path below mainActKey.
                        CheckKey(mainActKey, strom & ResourceText.KeySeparator() & oneContent)

                        ' Depth-first: each child is checked, then its own children. If a
                        ' grandchild of top-level key A holds a value, foundAny becomes False and
                        ' A is not reported.
                        CheckSubKeys(mainActKey, strom & ResourceText.KeySeparator() & oneContent)

                    Catch ex As AbortSignal
                        Throw
                    Catch ex As Exception
                        ' A failure on one child is logged, and its siblings are still checked.
                        ErrorReporter.Log(ex)
                    End Try

                Next

            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.Log(ex)
            Finally
                If absTree IsNot Nothing Then
                    absTree.Close()
                End If
            End Try

        End Sub

        Protected Overrides Sub StartScan()

            ScanKeys()

        End Sub

        ''' <summary>
        '''     Projde podklice v HKEY_LOCAL_MACHINE a HKEY_CURRENT_USER
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub ScanKeys()

            GetStatusLabel().Text = ResourceText.ScanningKeys()
            GetStatusLabel().Refresh()
            ThrowIfStopped()

            Dim actSubKey As String

            ' HKEY_LOCAL_MACHINE
            Try
                ' Each hive runs in its own Try, so an error here still lets HKEY_CURRENT_USER be
                ' scanned. Only an AbortSignal skips it.
                currentKey = Registry.LocalMachine.OpenSubKey(ResourceText.SoftwareKey())
                For Each currentName In currentKey.GetSubKeyNames()
                    GetStatusLabel().Text = ResourceText.CheckingSubKey() & currentName
                    GetStatusLabel().Refresh()
                    ThrowIfStopped()
                    ' Names are lowercased before comparing, so the four ignored names match only
                    ' if ResourceText returns them in lowercase.
                    actSubKey = currentName.ToLower()
                    If Not (actSubKey = ResourceText.IgnoredKey1() OrElse actSubKey = ResourceText.IgnoredKey2() OrElse _
                            actSubKey = ResourceText.IgnoredKey3() OrElse actSubKey = ResourceText.IgnoredKey4()) Then
                        CheckKey(Registry.LocalMachine, ResourceText.SoftwarePrefix() & currentName)
                        CheckSubKeys(Registry.LocalMachine, ResourceText.SoftwarePrefix() & currentName)
                        ' Reported only when no key in the whole subtree held a value. The
                        ' EmptyText value stands in for both the value name and the content.
                        If foundAny = True Then
                            ReportFinding(ResourceText.MachineProduct(), ResourceText.SoftwarePrefix() & currentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.KeyToolName())
                        End If
                        ' Reset for the next top-level key, whether or not this one was reported.
                        foundAny = True
                    End If
                Next
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.Log(ex)
            Finally
                If currentKey IsNot Nothing Then
                    currentKey.Close()
                End If
            End Try

            ' HKEY_CURRENT_USER
            Try
                ' Same pass as for HKEY_LOCAL_MACHINE, but findings carry UserProduct.
                currentKey = Registry.CurrentUser.OpenSubKey(ResourceText.SoftwareKey())
                For Each currentName In currentKey.GetSubKeyNames()
                    GetStatusLabel().Text = ResourceText.CheckingSubKey() & currentName
                    GetStatusLabel().Refresh()
                    ThrowIfStopped()
                    actSubKey = currentName.ToLower()
                    If Not (actSubKey = ResourceText.IgnoredKey1() OrElse actSubKey = ResourceText.IgnoredKey2() OrElse _
                            actSubKey = ResourceText.IgnoredKey3() OrElse actSubKey = ResourceText.IgnoredKey4()) Then
                        CheckKey(Registry.CurrentUser, ResourceText.SoftwarePrefix() & currentName)
                        CheckSubKeys(Registry.CurrentUser, ResourceText.SoftwarePrefix() & currentName)
                        If foundAny = True Then
                            ReportFinding(ResourceText.UserProduct(), ResourceText.SoftwarePrefix() & currentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.KeyToolName())
                        End If
                        foundAny = True
                    End If
                Next
            Catch ex As AbortSignal
                Throw
            Catch ex As Exception
                ErrorReporter.Log(ex)
            Finally
                If currentKey IsNot Nothing Then
                    currentKey.Close()
                End If
            End Try

        End Sub

        Public Sub New()

        End Sub

    End Class

End Namespace
