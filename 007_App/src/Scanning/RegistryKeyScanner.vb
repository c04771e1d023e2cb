' Finds top-level software keys whose whole subtree holds only default values, first under
' LocalMachine and then under CurrentUser. For each subkey of SharedRootKeyPath that is not
' excluded, CheckKeyEmpty tests the key and SearchKeyCycle walks its descendants. Both lower the
' shared AllKeysEmpty flag, and a key is reported through AddRecord only if the flag is still
' true. The flag is then set back to true for the next key. The two hives sit in separate Try
' blocks, so a failure in the LocalMachine pass does not stop the CurrentUser pass.
Imports Common
Imports Removal

Namespace Scanning
    Public Class RegistryKeyScanner
        Inherits RegistryRuleBase
        Public Sub New()
            Me.ClearAllLink = True
        End Sub
        ''' <summary>
        ''' ANDs the flag with this key's result, so one key with more than a default value keeps
        ''' the flag false until the caller resets it. An error leaves the flag unchanged.
        ''' </summary>
        Private Sub CheckKeyEmpty(ByVal registryHive As Microsoft.Win32.RegistryKey, ByVal key As String)
            Try
                Me.AllKeysEmpty = Me.AllKeysEmpty And IsDefaultOnlyKey(registryHive, key)
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
        End Sub
        ''' <summary>
        ''' Depth-first walk that checks each child before descending into it. A key that is missing
        ''' gives Nothing and ends this branch quietly. An error on one child is logged and the walk
        ''' moves to the next child.
        ''' </summary>
        Private Sub SearchKeyCycle(ByVal registryHive As Microsoft.Win32.RegistryKey, ByVal key As String)
            Try
                ' A path carrying the marker is neither opened nor checked, so its subtree cannot
                ' lower the flag.
                If key.Contains(ResourceText.ProtectedKeyMarker) Then
                    Return
                End If
                Using subkey As Microsoft.Win32.RegistryKey = registryHive.OpenSubKey(key, False)
                    If subkey Is Nothing Then
                        Return
                    End If
                    Dim KeyName As String
                    For Each KeyName In subkey.GetSubKeyNames
                        Try
                            CheckKeyEmpty(registryHive, key & ResourceText.PathSeparator & KeyName)
                            SearchKeyCycle(registryHive, key & ResourceText.PathSeparator & KeyName)
                        Catch ex As ScanAbortException
                            Throw
                        Catch ex As System.Exception
                            ErrorReporter.LogError(ex)
                        End Try
                    Next KeyName
                End Using
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            End Try
        End Sub
        Protected Overrides Sub StartScan()
            ScanSoftwareKeys()
        End Sub
        Public Sub ScanSoftwareKeys()
            GetTipLabel().Text = ResourceText.ScanSoftwareText
            ' Refresh repaints the label immediately, because the walk runs synchronously and the
            ' text would otherwise not update until it ends.
            GetTipLabel().Refresh()
            CheckRunning()
            Try
                CurrentSubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceText.SharedRootKeyPath, False)
                For Each CurrentName In CurrentSubKey.GetSubKeyNames
                    GetTipLabel().Text = ResourceText.CheckingKeyText & CurrentName
                    GetTipLabel().Refresh()
                    CheckRunning()
                    ' Names are lowercased before comparison, so the four excluded entries match
                    ' only when written in lowercase. An excluded key is skipped without touching
                    ' the flag.
                    If CurrentName.ToLower <> ResourceText.ExcludedKeyName1 AndAlso CurrentName.ToLower <> ResourceText.ExcludedKeyName2 _
                    AndAlso CurrentName.ToLower <> ResourceText.ExcludedKeyName3 AndAlso CurrentName.ToLower <> ResourceText.ExcludedKeyName4 Then
                        CheckKeyEmpty(Microsoft.Win32.Registry.LocalMachine, ResourceText.SoftwareKeyPrefix & CurrentName)
                        SearchKeyCycle(Microsoft.Win32.Registry.LocalMachine, ResourceText.SoftwareKeyPrefix & CurrentName)
                        ' The top-level key is reported only if the key and every descendant that
                        ' was visited held nothing but default values.
                        If AllKeysEmpty Then
                            AddRecord(ResourceText.LocalMachineName, ResourceText.SoftwareKeyPrefix & CurrentName, ResourceText.EmptyText, ResourceText.EmptyText, ResourceText.EmptySoftwareCategory)
                        End If
                        AllKeysEmpty = True
                    End If
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            Finally
                If CurrentSubKey IsNot Nothing Then
                    CurrentSubKey.Close()
                End If
            End Try
            ' Same pass for CurrentUser, recorded under the CurrentUser name.
            Try
                CurrentSubKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(ResourceText.SharedRootKeyPath, False)
                For Each CurrentName In CurrentSubKey.GetSubKeyNames
                    GetTipLabel().Text = ResourceText.CheckingKeyText & CurrentName
                    GetTipLabel().Refresh()
                    CheckRunning()
                    If CurrentName.ToLower <> ResourceText.ExcludedKeyName1 AndAlso CurrentName.ToLower <> ResourceText.ExcludedKeyName2 _
                    AndAlso CurrentName.ToLower <> ResourceText.ExcludedKeyName3 AndAlso CurrentName.ToLower <> ResourceText.ExcludedKeyName4 Then
                        CheckKeyEmpty(Microsoft.Win32.Registry.CurrentUser, ResourceText.SoftwareKeyPrefix & CurrentName)
                        SearchKeyCycle(Microsoft.Win32.Registry.CurrentUser, ResourceText.SoftwareKeyPrefix & CurrentName)
                        If AllKeysEmpty Then
                            AddRecord(ResourceText.CurrentUserName, ResourceText.SoftwareKeyPrefix & CurrentName, ResourceText.EmptyText, ResourceText.EmptyText, ResourceText.EmptySoftwareCategory)
                        End If
                        AllKeysEmpty = True
                    End If
                Next
            Catch ex As ScanAbortException
                Throw
            Catch ex As System.Exception
                ErrorReporter.LogError(ex)
            Finally
                If CurrentSubKey IsNot Nothing Then
                    CurrentSubKey.Close()
                End If
            End Try
        End Sub
    End Class
End Namespace
