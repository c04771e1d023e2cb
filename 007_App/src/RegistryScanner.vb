' Base for registry scans that run on WorkerBase and report RegistryRemovalItem results.
' Subclasses keep scan state in the protected fields, test keys with the two checks, and report
' each hit through AddEntry, which drops pairs already held by PairListStore and marks items as
' protected when AddEnabled is False.
Imports Microsoft.Win32

Public MustInherit Class RegistryScanner
    Inherits WorkerBase(Of RegistryRemovalItem)

    ''' <summary>
    ''' ValueName, InstallPath and ProgramKey are set by subclasses during a scan and shared with
    ''' the rest of the scan.
    ''' </summary>
    Protected ValueName As String
    Protected InstallPath As String
    Protected ProgramKey As RegistryKey

    ''' <summary>
    ''' True only when the key opens, has no subkeys, holds fewer than two values, and neither the
    ''' value test nor any value name check rejects it. A missing key, a key with subkeys, or a
    ''' logged error gives False.
    ''' </summary>
    Protected Function ContainsSubKeyValue(ByVal root As RegistryKey, ByVal subKeyName As String) As Boolean
        ' Locks on the type object, so these checks run one at a time across every scanner
        ' instance and thread.
        SyncLock GetType(RegistryScanner)
            Try
                Using key As RegistryKey = root.OpenSubKey(subKeyName, False)
                    If key IsNot Nothing Then
                        If key.SubKeyCount = 0 Then
                            ' Example: a key with no subkeys but three values stops here with
                            ' False before any name is read.
                            If key.ValueCount >= 2 OrElse key.GetValue("", "") <> "" Then
                                Return False
                            End If
                            ' Any value name that differs from the literal returns False, so True
                            ' needs every remaining name to match it.
                            For Each name As String In key.GetValueNames()
                                If name <> "" Then
                                    Return False
                                End If
                            Next
                            Return True
                        End If
                    End If
                End Using
            Catch ex As PanelException
                Throw
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' Same tests as ContainsSubKeyValue, but without the subkey count rule, and the value lookup
    ''' uses Nothing as its default, so a value that is present but empty also returns False.
    ''' </summary>
    Protected Function HasNonNullValue(ByVal root As RegistryKey, ByVal subKeyName As String) As Boolean
        SyncLock GetType(RegistryScanner)
            Try
                Dim key As RegistryKey = root.OpenSubKey(subKeyName, False)
                If key IsNot Nothing Then
                    If key.ValueCount >= 2 OrElse key.GetValue("", Nothing) IsNot Nothing Then
                        Return False
                    End If
                    For Each name As String In key.GetValueNames()
                        If name <> "" Then
                            Return False
                        End If
                    Next
                    Return True
                Else
                    Return False
                End If
            Catch ex As PanelException
                Throw
            Catch ex As Exception
                ErrorLogger.a(ex)
            End Try
            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' A (group, location) pair already held by PairListStore is dropped without an event, so this
    ''' overload and the next report a given pair only while the store lacks it.
    ''' </summary>
    Protected Sub AddEntry(ByVal group As String, ByVal location As String, ByVal name As String, ByVal command As String, ByVal description As String)
        Dim item As New RegistryRemovalItem(group, location, name, command, description)
        If Not PairListStore.ContainsPair(group, location) Then
            If Not AddEnabled Then
                ' With AddEnabled False the item is still reported, but flagged IsProtected first.
                item.IsProtected = True
            End If
            OnProgress(item)
        End If
    End Sub

    ''' <summary>
    ''' Same as the overload above, but passes the extra text to the item's constructor.
    ''' </summary>
    Protected Sub AddEntry(ByVal group As String, ByVal location As String, ByVal name As String, ByVal command As String, ByVal description As String, ByVal extra As String)
        Dim item As New RegistryRemovalItem(group, location, name, command, description, extra)
        If Not PairListStore.ContainsPair(group, location) Then
            If Not AddEnabled Then
                item.IsProtected = True
            End If
            OnProgress(item)
        End If
    End Sub

    ''' <summary>
    ''' Defaults to True, so items are not flagged until a subclass clears it.
    ''' </summary>
    Protected AddEnabled As Boolean = True

    Protected Sub New()
    End Sub
End Class
