' Finds software keys under the local machine and current user hives whose whole subtree passes
' HasOnlyDefaultValue. Each top-level name under the software path is skipped if its lower-cased
' form equals one of four excluded names. Otherwise CheckSubKey tests the key itself and
' ScanSubKeys walks every descendant, and both AND their verdict into the shared m_IsEmpty flag.
' One False anywhere leaves the flag False, so only keys that pass throughout are reported through
' AddResult, and the flag is then reset to True for the next name.
Imports Microsoft.Win32

Namespace RegistryCleanup
    Public Class RegistrySubKeyScanner
        Inherits RegistryScannerBase

        ''' <summary>
        ''' Starts True and is ANDed with each check, so it means "empty so far" for the software
        ''' key currently being walked.
        ''' </summary>
        Private m_IsEmpty As Boolean = True

        Private Sub CheckSubKey(ByVal parentKey As RegistryKey, ByVal keyName As String)
            Try
                ThrowIfCancelled()
                TipLabel.Text = ResourceStrings.GetCheckingKeyText() & keyName
                TipLabel.Refresh()
                ' And does not short-circuit, so HasOnlyDefaultValue still runs after the flag
                ' turns False, though it can no longer change it.
                m_IsEmpty = m_IsEmpty And HasOnlyDefaultValue(parentKey, keyName)
            Catch cancel As ScanCancelException
                Throw
            Catch ex As Exception
                ' A failed check counts as data found, so a key that cannot be checked is never
                ' reported.
                m_IsEmpty = False
                NorlaRia.Base.MessageForm.LogException(ex)
            End Try
        End Sub

        Private Sub ScanSubKeys(ByVal parentKey As RegistryKey, ByVal keyName As String)
            Try
                ' Compared against the full path built by the caller. A matching key has already
                ' been checked by CheckSubKey, but its children are not walked.
                If String.Equals(keyName, ResourceStrings.GetSkippedKeyName()) Then
                    Return
                End If
                Using subKey As RegistryKey = parentKey.OpenSubKey(keyName)
                If subKey Is Nothing Then
                    Return
                End If
                ' Each child is checked and then recursed into, always relative to the hive passed
                ' in. Paths grow as parent, separator, child, so the recursion depth follows the
                ' registry nesting.
                For Each childName As String In subKey.GetSubKeyNames()
                    Try
                        ThrowIfCancelled()
                        TipLabel.Text = ResourceStrings.GetCheckingKeyText() & keyName & ResourceStrings.GetKeySeparator() & childName
                        TipLabel.Refresh()
                        CheckSubKey(parentKey, keyName & ResourceStrings.GetKeySeparator() & childName)
                        ScanSubKeys(parentKey, keyName & ResourceStrings.GetKeySeparator() & childName)
                    Catch cancel As ScanCancelException
                        Throw
                    Catch ex As Exception
                        ' An error on one child is logged and the loop moves on to the next
                        ' sibling.
                        NorlaRia.Base.MessageForm.LogException(ex)
                    End Try
                Next
                End Using
            Catch cancel As ScanCancelException
                Throw
            Catch ex As Exception
                NorlaRia.Base.MessageForm.LogException(ex)
            End Try
        End Sub

        Protected Overrides Sub StartScan()
            ' Called by ScanWorker in ScannerBase; runs the machine pass and then the user pass.
            ScanRootKeys()
        End Sub

        Public Sub ScanRootKeys()
            TipLabel.Text = ResourceStrings.GetSubKeyScanTitle()
            TipLabel.Refresh()
            ThrowIfCancelled()
            Dim ex As Exception
            Try
                m_RegKey = Registry.LocalMachine.OpenSubKey(ResourceStrings.GetSoftwareKeyPath())
                ' For Each m_Name reuses the inherited field as the loop variable, so it holds the
                ' current name while a result is added.
                For Each m_Name In m_RegKey.GetSubKeyNames()
                    TipLabel.Text = ResourceStrings.GetCheckingSoftwareText() & m_Name
                    TipLabel.Refresh()
                    ThrowIfCancelled()
                    If m_Name.ToLower() <> ResourceStrings.GetExcludedKey1() AndAlso m_Name.ToLower() <> ResourceStrings.GetExcludedKey2() AndAlso m_Name.ToLower() <> ResourceStrings.GetExcludedKey3() AndAlso m_Name.ToLower() <> ResourceStrings.GetExcludedKey4() Then
                        CheckSubKey(Registry.LocalMachine, ResourceStrings.GetSoftwareKeyPrefix() & m_Name)
                        ScanSubKeys(Registry.LocalMachine, ResourceStrings.GetSoftwareKeyPrefix() & m_Name)
                        ' The result uses the hive text as operation and the prefixed software
                        ' path as key. The flag is reset whether or not a result was raised.
                        If m_IsEmpty Then
                            AddResult(ResourceStrings.GetLocalMachineText(), ResourceStrings.GetSoftwareKeyPrefix() & m_Name, ResourceStrings.GetEmptyText(), ResourceStrings.GetEmptyText(), ResourceStrings.GetEmptyKeyText())
                        End If
                        m_IsEmpty = True
                    End If
                Next
            Catch cancel As ScanCancelException
                Throw
            Catch machineEx As Exception
                NorlaRia.Base.MessageForm.LogException(machineEx)
            Finally
                ' Closing in Finally releases the key even on cancel or error. The current-user
                ' pass below then reuses the same field.
                If m_RegKey IsNot Nothing Then m_RegKey.Close()
            End Try
            ' Runs the same walk for the current user hive. A cancel during the machine pass
            ' rethrows above, so this pass does not run.
            Try
                m_RegKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.GetSoftwareKeyPath())
                For Each m_Name In m_RegKey.GetSubKeyNames()
                    TipLabel.Text = ResourceStrings.GetCheckingSoftwareText() & m_Name
                    TipLabel.Refresh()
                    ThrowIfCancelled()
                    If m_Name.ToLower() <> ResourceStrings.GetExcludedKey1() AndAlso m_Name.ToLower() <> ResourceStrings.GetExcludedKey2() AndAlso m_Name.ToLower() <> ResourceStrings.GetExcludedKey3() AndAlso m_Name.ToLower() <> ResourceStrings.GetExcludedKey4() Then
                        CheckSubKey(Registry.CurrentUser, ResourceStrings.GetSoftwareKeyPrefix() & m_Name)
                        ScanSubKeys(Registry.CurrentUser, ResourceStrings.GetSoftwareKeyPrefix() & m_Name)
                        If m_IsEmpty Then
                            AddResult(ResourceStrings.GetCurrentUserText(), ResourceStrings.GetSoftwareKeyPrefix() & m_Name, ResourceStrings.GetEmptyText(), ResourceStrings.GetEmptyText(), ResourceStrings.GetEmptyKeyText())
                        End If
                        m_IsEmpty = True
                    End If
                Next
            Catch cancel As ScanCancelException
                Throw
            Catch ex
                NorlaRia.Base.MessageForm.LogException(ex)
            Finally
                If m_RegKey IsNot Nothing Then m_RegKey.Close()
            End Try
        End Sub

        Public Sub New()

        End Sub
    End Class
End Namespace
