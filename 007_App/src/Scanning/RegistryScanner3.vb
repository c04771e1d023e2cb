' Walks HKEY_CLASSES_ROOT and the current user's file-extension keys, adding a record through
' AddRecord for each entry that looks broken. That covers empty or default-only keys, string
' values naming missing files, references to unregistered classes, ProgIDs or applications, and
' extensions or classes that reference nothing. StartScan runs ScanRegistry and then ScanUserKeys.
' For each top-level key, ScanRegistry clears a found flag, walks the key depth-first through
' CheckShellSubKey or CheckShellSubKeys, then reads the flag. Most catch blocks rethrow
' ScanAbortException and log anything else, so one bad key or value is skipped without ending the
' scan.
Imports Microsoft.Win32
Imports Base
Imports Localization
Imports Removal

Namespace Scanning

    Friend Class RegistryScanner3
        Inherits RegistryRuleBase

#Region "Private Data Members"

        ''' <summary>
        ''' Set by CheckShellSubKey on any non-empty string value. ScanRegistry clears it before
        ''' walking an extension key that has no default value; if it is still False afterwards, the
        ''' extension is recorded as referencing nothing.
        ''' </summary>
        Private mbExtensionValueFound As Boolean
        ''' <summary>
        ''' Starts True and is only lowered by CheckUserSubKey. CheckUserSubKeysRecursive stops once
        ''' it is False, and ScanRegistry puts it back to True after each default-only
        ''' file-extension entry so the next entry starts clean.
        ''' </summary>
        Private mbAllDefaultOnly As Boolean = True
        ''' <summary>
        ''' Counterpart of mbExtensionValueFound for class keys: CheckShellSubKeys sets it on a
        ''' non-empty string value, and ScanRegistry clears and reads it around each class walk.
        ''' </summary>
        Private mbClassValueFound As Boolean

#End Region

#Region "Constructors"

        Public Sub New()
            MyBase.New()
            CheckObligatory = True
        End Sub

#End Region

#Region "Private methods"

        ''' <summary>
        ''' Checks whether the class key for the given identifier exists.
        ''' </summary>
        ''' <param name="aClsID"></param>
        ''' <returns></returns>
        Private Function ClsidKeyExists(ByVal aClsID As String) As Boolean
            ' Any error other than an abort is logged and reported as False, so a class key that
            ' cannot be read counts as missing and gets a record from the caller.
            Try
                If Not ClassesKeyExists(ResourceText.ClsidKeyPrefix() & aClsID) Then
                    Return False
                Else
                    Return True
                End If
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Checks the values of a subkey for references to missing files
        ''' </summary>
        ''' <param name="aKeyName"></param>
        Private Sub CheckShellSubKey(ByVal aKeyName As String)
            ' Used for extension keys and each of their descendants. Unlike CheckShellSubKeys, it
            ' applies no name-suffix rules and only tests string values as file paths.
            Me.GetTipLabel().Text = ResourceText.ScanningRegistryText() & aKeyName
            Me.GetTipLabel().Refresh()
            Me.CheckRunning()

            Try
                ' CurrentKey is the inherited shared field and is closed in the Finally. If the
                ' key is gone, OpenSubKey yields Nothing and the resulting error is logged without
                ' any record.
                CurrentKey = Registry.ClassesRoot.OpenSubKey(aKeyName)

                ' Examine the default value and named values
                For Each sKeyName As String In CurrentKey.GetValueNames()
                    ' Reset for every value, so a non-string value, or one whose read failed, is
                    ' skipped instead of re-testing the previous value's data.
                    CurrentValue = ResourceText.EmptyText()
                    Try
                        ' Only plain String data is tested. Expandable, multi-string and binary
                        ' values leave CurrentValue empty, so they neither set the found flag nor
                        ' get a path check.
                        If CurrentKey.GetValueKind(sKeyName) = RegistryValueKind.String Then
                            CurrentValue = CStr(CurrentKey.GetValue(sKeyName, ResourceText.EmptyText()))
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    End Try

                    ' Not empty - a reference was found
                    If CurrentValue <> ResourceText.EmptyText() Then
                        mbExtensionValueFound = True
                        If FileHelper.IsMissingFile(CurrentValue) Then
                            Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, sKeyName, CurrentValue, ResourceText.InvalidValuePathReason())
                        End If
                    End If
                Next

            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Depth-first over every descendant of aKeyName: each child is checked and then walked
        ''' before its next sibling. For a key with children B and C, where B has child D, the order
        ''' is B, D, C; the key itself is checked by the caller.
        ''' </summary>
        Private Sub CheckShellSubKeysRecursive(ByVal aKeyName As String)
            Try
                For Each strSubKey As String In ReadSubKeyNames(Registry.ClassesRoot, aKeyName)
                    CheckShellSubKey(aKeyName & ResourceText.KeySeparator() & strSubKey)

                    ' Recursion!
                    CheckShellSubKeysRecursive(aKeyName & ResourceText.KeySeparator() & strSubKey)
                    Me.CheckRunning()
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ' A failure to list the subkeys is logged and leaves this branch unvisited, while
                ' the rest of the scan continues.
                ErrorReporter.LogException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Overwrites the flag rather than combining it. This is enough because
        ''' CheckUserSubKeysRecursive returns before calling this again once the flag is False, so
        ''' False sticks for the rest of the walk.
        ''' </summary>
        Private Sub CheckUserSubKey(ByVal aKeyName As String)
            mbAllDefaultOnly = Me.IsDefaultOnlyKey(Registry.CurrentUser, aKeyName)
        End Sub

        Private Sub CheckUserSubKeysRecursive(ByVal aKeyName As String)
            Try
                For Each strSubKey As String In ReadSubKeyNames(Registry.CurrentUser, aKeyName)
                    ' Tested before every child at every depth, so once one descendant is not
                    ' default-only the whole walk unwinds without opening more keys. With no
                    ' subkeys at all, the flag keeps the value it came in with.
                    If Not mbAllDefaultOnly Then
                        Return
                    End If
                    CheckUserSubKey(aKeyName & ResourceText.KeySeparator() & strSubKey)

                    ' Recursion!
                    CheckUserSubKeysRecursive(aKeyName & ResourceText.KeySeparator() & strSubKey)
                    Me.CheckRunning()
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            End Try
        End Sub

        Private Sub CheckShellSubKeys(ByVal aKeyName As String)
            ' Used for class keys and each of their descendants. Name-suffix rules on the default
            ' value and key shape run first, then the same string-value file test as
            ' CheckShellSubKey, which also sets mbClassValueFound.
            Me.GetTipLabel().Text = ResourceText.ScanningRegistryText() & aKeyName
            Me.GetTipLabel().Refresh()
            Me.CheckRunning()

            Try
                ' Get the default value.
                Dim strValue As String = ResourceText.EmptyText()
                Try
                    ' A failed read is logged and leaves the default empty, so the empty-value
                    ' rules below still apply to it.
                    strValue = ReadClassesDefault(aKeyName)
                Catch ex As Exception
                    ErrorReporter.LogException(ex)
                End Try

                Try
                    ' Check for blank value
                    If aKeyName.ToLower().EndsWith(ResourceText.DefaultRequiredSuffix()) AndAlso strValue = ResourceText.EmptyText() Then
                        Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.MissingDefaultReason())
                    End If

                    If aKeyName.ToLower().EndsWith(ResourceText.CommandSuffix()) AndAlso strValue = ResourceText.EmptyText() Then
                        Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.MissingCommandReason())
                    End If

                    ' Check for references to unregistered classes
                    If aKeyName.ToLower().EndsWith(ResourceText.ClsidRefSuffix()) Then
                        ' An empty reference is recorded on its own. A non-empty one is looked up
                        ' only when wrapped in the class-id braces, so other text passes
                        ' unchecked.
                        If strValue = ResourceText.EmptyText() Then
                            Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.EmptyClsidRefReason())
                        ElseIf strValue.StartsWith(ResourceText.ClsidOpenBrace()) AndAlso strValue.EndsWith(ResourceText.ClsidCloseBrace()) AndAlso Not ClsidKeyExists(strValue) Then
                            Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.MissingClsidReason())
                        End If
                    End If

                    If aKeyName.ToLower().EndsWith(ResourceText.ProgIdRefSuffix()) Then
                        If strValue = ResourceText.EmptyText() Then
                            Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.EmptyProgIdRefReason())
                        ElseIf Not ClassesKeyExists(strValue) Then
                            Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), strValue, ResourceText.MissingProgIdReason())
                        End If
                    End If

                    ' Check for empty keys
                    If aKeyName.ToLower().EndsWith(ResourceText.FirstEmptyCheckSuffix()) AndAlso Me.IsEmptyKey(Registry.ClassesRoot, aKeyName) Then
                        Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.FirstEmptyKeyReason())
                    End If

                    If aKeyName.ToLower().EndsWith(ResourceText.SecondEmptyCheckSuffix()) AndAlso Me.IsEmptyKey(Registry.ClassesRoot, aKeyName) Then
                        Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.SecondEmptyKeyReason())
                    End If

                    If aKeyName.ToLower().EndsWith(ResourceText.ThirdEmptyCheckSuffix()) AndAlso Me.IsEmptyKey(Registry.ClassesRoot, aKeyName) Then
                        Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.ThirdEmptyKeyReason())
                    End If

                    If aKeyName.ToLower().EndsWith(ResourceText.FourthEmptyCheckSuffix()) AndAlso Me.IsEmptyKey(Registry.ClassesRoot, aKeyName) Then
                        Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.FourthEmptyKeyReason())
                    End If

                    ' Check handler subkeys
                    If aKeyName.ToLower().EndsWith(ResourceText.HandlerListSuffix()) Then
                        ' It is possible to find subkeys with no default values
                        For Each strSub As String In ReadSubKeyNames(Registry.ClassesRoot, aKeyName)
                            ' A subkey whose name is braced is itself the class id and is looked
                            ' up under the class-id prefix. Any other subkey must have a default
                            ' value, and that value is checked as a class id only when braced.
                            If strSub.StartsWith(ResourceText.ClsidOpenBrace()) AndAlso strSub.EndsWith(ResourceText.ClsidCloseBrace()) Then
                                If Not ClassesKeyExists(ResourceText.ClsidKeyPrefix() & strSub) Then
                                    Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName & ResourceText.KeySeparator() & strSub, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.MissingHandlerReason())
                                End If
                            Else
                                ' strValue is reused here, so after this loop it no longer holds
                                ' aKeyName's default; nothing below reads it again.
                                strValue = ReadClassesDefault(aKeyName & ResourceText.KeySeparator() & strSub)
                                If strValue = ResourceText.EmptyText() Then
                                    Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName & ResourceText.KeySeparator() & strSub, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.MissingHandlerReason())
                                ElseIf strValue.StartsWith(ResourceText.ClsidOpenBrace()) AndAlso strValue.EndsWith(ResourceText.ClsidCloseBrace()) AndAlso Not ClassesKeyExists(ResourceText.ClsidKeyPrefix() & strValue) Then
                                    ' The referenced class is not registered
                                    Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName & ResourceText.KeySeparator() & strSub, ResourceText.EmptyText(), strValue, ResourceText.MissingHandlerClsidReason())
                                End If
                            End If
                        Next
                    End If

                Catch ex As ScanAbortException
                    Throw
                Catch ex As Exception
                    ErrorReporter.LogException(ex)
                End Try

                '--------------------------------------------------------------

                ' Examine the default value and named values
                CurrentKey = Registry.ClassesRoot.OpenSubKey(aKeyName)
                ' This value scan still runs when the rules above failed, because their errors are
                ' caught separately. CurrentKey is closed by the outer Finally.
                For Each sKeyName As String In CurrentKey.GetValueNames()
                    CurrentValue = ResourceText.EmptyText()
                    Try
                        If CurrentKey.GetValueKind(sKeyName) = RegistryValueKind.String Then
                            CurrentValue = CStr(CurrentKey.GetValue(sKeyName, ResourceText.EmptyText()))
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    End Try

                    ' If not empty
                    If CurrentValue <> ResourceText.EmptyText() Then
                        ' Any non-empty string value counts as a reference for ScanRegistry,
                        ' whether or not the file it names exists.
                        mbClassValueFound = True
                        If FileHelper.IsMissingFile(CurrentValue) Then
                            Me.AddRecord(ResourceText.ClassesRootCategory(), aKeyName, sKeyName, CurrentValue, ResourceText.InvalidShellValuePathReason())
                        End If
                    End If
                Next

            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Same depth-first order as CheckShellSubKeysRecursive, but applying the full
        ''' CheckShellSubKeys rules to each descendant. ScanRegistry checks the top-level key itself
        ''' first.
        ''' </summary>
        Private Sub CheckShellSubKeys2Rec(ByVal aKeyName As String)
            Try
                For Each strSubKey As String In ReadSubKeyNames(Registry.ClassesRoot, aKeyName)
                    CheckShellSubKeys(aKeyName & ResourceText.KeySeparator() & strSubKey)
                    ' Recursion!
                    CheckShellSubKeys2Rec(aKeyName & ResourceText.KeySeparator() & strSubKey)
                    Me.CheckRunning()
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            End Try
        End Sub

#End Region

#Region "Scan methods"

        ''' <summary>
        ''' ScanRegistry runs before ScanUserKeys. The two passes share no private flags, but both
        ''' reuse the inherited CurrentName and CurrentKey.
        ''' </summary>
        Protected Overrides Sub StartScan()
            ScanRegistry()
            ScanUserKeys()
        End Sub

        ''' <summary>
        ''' Scans the HKCR classes and the current user's file extension keys
        ''' </summary>
        Public Sub ScanRegistry()
            Me.GetTipLabel().Text = ResourceText.ScanningClassesRootText()
            Me.GetTipLabel().Refresh()
            Me.CheckRunning()

            Try
                ' If listing the top-level keys fails, the classes pass is skipped, but the
                ' file-extension pass below still runs.
                Dim SubKeyNames As String() = Registry.ClassesRoot.GetSubKeyNames()
                For Each SubKeyName As String In SubKeyNames
                    CurrentName = SubKeyName
                    ' The try is per key, so an error in one class is logged and the loop moves on
                    ' to the next. The exclusion test compares lowercased names, so the excluded
                    ' names match only in lower case.
                    Try
                        ' Exclude some known subkeys
                        If CurrentName.ToLower() <> ResourceText.ExcludedClass1() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass2() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass3() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass4() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass5() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass6() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass7() AndAlso _
                            CurrentName.ToLower() <> ResourceText.ExcludedClass8() Then

                            Me.GetTipLabel().Text = ResourceText.ScanningClassText() & CurrentName
                            Me.GetTipLabel().Refresh()
                            Me.CheckRunning()

                            ' There are three cases per key. An empty key is recorded and not
                            ' examined further. A name starting with ExtensionPrefix is judged by
                            ' its default value or, when it has none, by its string values.
                            ' Anything else is walked as a class.
                            If Me.IsEmptyKey(Registry.ClassesRoot, CurrentName) Then
                                Me.AddRecord(ResourceText.ClassesRootCategory(), CurrentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.EmptyClassKeyReason())
                            ElseIf CurrentName.StartsWith(ResourceText.ExtensionPrefix()) Then
                                CurrentKey = Registry.ClassesRoot.OpenSubKey(CurrentName)
                                ' A non-empty default is the extension's class link. Only that
                                ' link is checked, and the extension's subkeys are not walked.
                                If CurrentKey.GetValue(ResourceText.EmptyText(), ResourceText.EmptyText()) <> ResourceText.EmptyText() Then
                                    ' The default value must name an existing class
                                    If Not ClassesKeyExists(CStr(CurrentKey.GetValue(ResourceText.EmptyText(), ResourceText.EmptyText()))) Then
                                        Me.AddRecord(ResourceText.ClassesRootCategory(), CurrentName, ResourceText.EmptyText(), CStr(CurrentKey.GetValue(ResourceText.EmptyText(), ResourceText.EmptyText())), ResourceText.OrphanReferenceReason())
                                    End If
                                    CurrentKey.Close()
                                Else
                                    ' Closed before the walk, because CheckShellSubKey reassigns
                                    ' the shared CurrentKey and this handle would otherwise stay
                                    ' open.
                                    CurrentKey.Close()
                                    ' Cleared here and read after both calls, so only string
                                    ' values found in this extension key or its descendants keep
                                    ' it from being recorded.
                                    mbExtensionValueFound = False
                                    CheckShellSubKey(CurrentName)
                                    CheckShellSubKeysRecursive(CurrentName)
                                    If Not mbExtensionValueFound Then
                                        Me.AddRecord(ResourceText.ClassesRootCategory(), CurrentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.ExtensionWithoutReferenceReason())
                                    End If
                                End If
                            Else
                                ' Same pattern for classes: CheckShellSubKeys covers the key
                                ' itself and CheckShellSubKeys2Rec covers its descendants. Any
                                ' non-empty string value anywhere in that tree keeps the class
                                ' from being recorded.
                                mbClassValueFound = False
                                CheckShellSubKeys(CurrentName)
                                CheckShellSubKeys2Rec(CurrentName)
                                If Not mbClassValueFound Then
                                    Me.AddRecord(ResourceText.ClassesRootCategory(), CurrentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.ClassWithoutReferenceReason())
                                End If
                            End If
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    End Try
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            End Try

            Me.GetTipLabel().Text = ResourceText.ScanningFileExtsText()
            Me.GetTipLabel().Refresh()
            Me.CheckRunning()

            Try
                ' Second pass, over the current user's file-extension entries. If that key is
                ' missing, the error is logged and nothing is recorded.
                Dim FileExtNames As String() = Registry.CurrentUser.OpenSubKey(ResourceText.FileExtsKey()).GetSubKeyNames()
                For Each FileExtName As String In FileExtNames
                    CurrentName = FileExtName
                    Try
                        Me.GetTipLabel().Text = ResourceText.ScanningFileExtText() & CurrentName
                        Me.GetTipLabel().Refresh()
                        Me.CheckRunning()

                        ' An empty entry is recorded. A default-only entry is recorded only if all
                        ' its descendants are default-only too, which CheckUserSubKeysRecursive
                        ' reports through mbAllDefaultOnly. Entries holding other values pass.
                        If Me.IsEmptyKey(Registry.CurrentUser, ResourceText.FileExtsKeyPrefix() & CurrentName) Then
                            Me.AddRecord(ResourceText.UserFileExtsCategory(), ResourceText.FileExtsKeyPrefix() & CurrentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.EmptyFileExtReason())
                        ElseIf Me.IsDefaultOnlyKey(Registry.CurrentUser, ResourceText.FileExtsKeyPrefix() & CurrentName) Then
                            CheckUserSubKeysRecursive(ResourceText.FileExtsKeyPrefix() & CurrentName)
                            ' Add the key if its subkeys hold default values only
                            If mbAllDefaultOnly Then
                                Me.AddRecord(ResourceText.UserFileExtsCategory(), ResourceText.FileExtsKeyPrefix() & CurrentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.EmptyFileExtReason())
                            End If
                            ' Reset only in this branch, the one place where the flag can be
                            ' lowered, so the next entry starts from True.
                            mbAllDefaultOnly = True
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    End Try
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Verifies the applications and classes listed for the current user's file extensions
        ''' </summary>
        Public Sub ScanUserKeys()
            Me.GetTipLabel().Text = ResourceText.ScanningOpenWithText()
            Me.GetTipLabel().Refresh()
            Me.CheckRunning()

            Try
                ' The file-extension key stays open for the whole loop and is closed by the outer
                ' Finally.
                CurrentKey = Registry.CurrentUser.OpenSubKey(ResourceText.FileExtsKey())
                Dim SubKeyNames As String() = CurrentKey.GetSubKeyNames()
                For Each SubKeyName As String In SubKeyNames
                    ' State for one extension. tmpRegKey is reused for both list keys, and the two
                    ' flags record whether either list held entries that were checked.
                    Dim tmpRegKey As RegistryKey = Nothing
                    Dim bOpenWithListChecked As Boolean = False
                    Dim bProgidsChecked As Boolean = False
                    CurrentName = SubKeyName
                    Me.GetTipLabel().Text = ResourceText.ScanningOpenWithExtText() & CurrentName
                    Me.GetTipLabel().Refresh()
                    Me.CheckRunning()

                    Try
                        ' Checked before the key is opened: under Mono, closing a key (as IsDefaultOnlyKey
                        ' does) also ends any other open key of the same path.
                        Dim defaultOnly As Boolean = Me.IsDefaultOnlyKey(Registry.CurrentUser, ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithListSuffix())
                        ' A missing or default-only list leaves its flag False, which counts the
                        ' same as no list at all.
                        tmpRegKey = Registry.CurrentUser.OpenSubKey(ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithListSuffix())
                        If tmpRegKey Is Nothing Then
                            bOpenWithListChecked = False
                        ElseIf defaultOnly Then
                            bOpenWithListChecked = False
                        Else
                            bOpenWithListChecked = True
                            Dim strValue As String
                            For Each ValName As String In tmpRegKey.GetValueNames()
                                Try
                                    ' The value named by MruListValueName, matched lowercased, is
                                    ' skipped. Every other value's data must name a key under
                                    ' ApplicationsKeyPrefix, and empty data is recorded as well.
                                    If ValName.ToLower() <> ResourceText.MruListValueName() Then
                                        strValue = CStr(tmpRegKey.GetValue(ValName, ResourceText.EmptyText()))
                                        If strValue = ResourceText.EmptyText() Then
                                            Me.AddRecord(ResourceText.UserFileExtsCategory(), ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithListSuffix(), ValName, ResourceText.EmptyText(), ResourceText.OrphanReferenceReason())
                                        ElseIf Not ClassesKeyExists(ResourceText.ApplicationsKeyPrefix() & strValue) Then
                                            Me.AddRecord(ResourceText.UserFileExtsCategory(), ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithListSuffix(), ValName, strValue, ResourceText.OrphanReferenceReason())
                                        End If
                                    End If
                                Catch ex As ScanAbortException
                                    Throw
                                Catch ex As Exception
                                    ErrorReporter.LogException(ex)
                                End Try
                            Next
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    Finally
                        If tmpRegKey IsNot Nothing Then tmpRegKey.Close()
                    End Try

                    Try
                        ' Same ordering as for the first list: the default-only test runs before
                        ' this key is opened.
                        Dim defaultOnly As Boolean = Me.IsDefaultOnlyKey(Registry.CurrentUser, ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithProgidsSuffix())
                        tmpRegKey = Registry.CurrentUser.OpenSubKey(ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithProgidsSuffix())
                        If tmpRegKey Is Nothing Then
                            bProgidsChecked = False
                        ElseIf defaultOnly Then
                            bProgidsChecked = False
                        Else
                            bProgidsChecked = True
                            For Each ValName As String In tmpRegKey.GetValueNames()
                                Try
                                    ' In this list the value names, not their data, are the class
                                    ' names looked up under the classes root.
                                    If Not ClassesKeyExists(ValName) Then
                                        Me.AddRecord(ResourceText.UserFileExtsCategory(), ResourceText.FileExtsKeyPrefix() & CurrentName & ResourceText.OpenWithProgidsSuffix(), ValName, ResourceText.EmptyText(), ResourceText.OrphanReferenceReason())
                                    End If
                                Catch ex As ScanAbortException
                                    Throw
                                Catch ex As Exception
                                    ErrorReporter.LogException(ex)
                                End Try
                            Next
                        End If
                    Catch ex As ScanAbortException
                        Throw
                    Catch ex As Exception
                        ErrorReporter.LogException(ex)
                    Finally
                        If tmpRegKey IsNot Nothing Then tmpRegKey.Close()
                    End Try

                    ' An extension where neither list held entries is recorded as a whole, in
                    ' addition to any per-value records above.
                    If Not bOpenWithListChecked AndAlso Not bProgidsChecked Then
                        Me.AddRecord(ResourceText.UserFileExtsCategory(), ResourceText.FileExtsKeyPrefix() & CurrentName, ResourceText.EmptyText(), ResourceText.EmptyText(), ResourceText.OrphanReferenceReason())
                    End If
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As Exception
                ErrorReporter.LogException(ex)
            Finally
                If CurrentKey IsNot Nothing Then CurrentKey.Close()
            End Try
        End Sub

#End Region
    End Class

End Namespace
