' Shared base for registry scanners. It holds the open key and current name that subclasses use,
' two helpers that test whether a subkey is empty, and AddResult. AddResult builds a ScanResult,
' drops it when ResultFilter excludes it, marks it handled when m_AddHandled is set, and raises it
' through RaiseResultFound. Both helpers lock on the type, so only one such check runs at a time
' across all scanners deriving from this class. Both rethrow ScanCancelException so a cancelled
' scan still stops.
Imports Microsoft.Win32

Namespace RegistryCleanup
    Public MustInherit Class RegistryScannerBase
        Inherits ScannerBase(Of ScanResult)

        ''' <summary>
        ''' Opened and closed by subclasses inside their own scan loops; one field per instance,
        ''' shared by those loops.
        ''' </summary>
        Protected m_RegKey As RegistryKey
        Protected m_Name As String
        ''' <summary>
        ''' When True, every result passed to AddResult is marked handled before it is raised.
        ''' </summary>
        Protected m_AddHandled As Boolean

        Protected Function IsEmptyRegistryKey(ByVal parentKey As RegistryKey, ByVal subKeyName As String) As Boolean
            ' Locking on the type object serializes this check with HasOnlyDefaultValue across
            ' every instance and thread.
            SyncLock GetType(RegistryScannerBase)
                Try
                    Using subKey As RegistryKey = parentKey.OpenSubKey(subKeyName, False)
                        ' A key counts as empty only when it has no subkeys and fewer than two
                        ' values. The value named by GetEmptyText must be absent or hold that same
                        ' text, and no value may carry any other name. Any error, including a
                        ' subkey that cannot be opened, is logged and reported as not empty.
                        If subKey.SubKeyCount = 0 Then
                            If subKey.ValueCount < 2 AndAlso subKey.GetValue(ResourceStrings.GetEmptyText(), ResourceStrings.GetEmptyText()) = ResourceStrings.GetEmptyText() Then
                                For Each valueName As String In subKey.GetValueNames()
                                    If valueName <> ResourceStrings.GetEmptyText() Then
                                        Return False
                                    End If
                                Next
                                Return True
                            End If
                            Return False
                        End If
                        Return False
                    End Using
                Catch ex As ScanCancelException
                    Throw
                Catch ex As Exception
                    NorlaRia.Base.MessageForm.LogException(ex)
                    Return False
                End Try
            End SyncLock
        End Function

        Protected Function HasOnlyDefaultValue(ByVal parentKey As RegistryKey, ByVal subKeyName As String) As Boolean
            SyncLock GetType(RegistryScannerBase)
                Try
                    Using subKey As RegistryKey = parentKey.OpenSubKey(subKeyName, False)
                    ' Unlike IsEmptyRegistryKey, subkeys are not counted, and the GetValue lookup
                    ' under the GetEmptyText name must return Nothing. For example, a key with no
                    ' values and ten subkeys returns True.
                    If subKey Is Nothing Then
                        Return False
                    End If
                    If subKey.ValueCount < 2 AndAlso subKey.GetValue(ResourceStrings.GetEmptyText(), Nothing) Is Nothing Then
                        For Each valueName As String In subKey.GetValueNames()
                            If valueName <> ResourceStrings.GetEmptyText() Then
                                Return False
                            End If
                        Next
                        Return True
                    End If
                    Return False
                    End Using
                Catch ex As ScanCancelException
                    Throw
                Catch ex As Exception
                    NorlaRia.Base.MessageForm.LogException(ex)
                    Return False
                End Try
            End SyncLock
        End Function

        Protected Sub AddResult( _
            ByVal operation As String, _
            ByVal regkey As String, _
            ByVal regkeyvalue As String, _
            ByVal data As String, _
            ByVal description As String)
            Dim contData As New ScanResult(operation, regkey, regkeyvalue, data, description)
            'Is escaping enabled?
            If ResultFilter.IsExcluded(operation, regkey) Then
                Return
            End If
            If m_AddHandled Then
                contData.IsHandled = True
            End If
            RaiseResultFound(contData)
        End Sub

        Protected Sub AddResult( _
         ByVal operation As String, _
         ByVal regkey As String, _
         ByVal regkeyvalue As String, _
         ByVal data As String, _
         ByVal description As String, _
         ByVal description2 As String)
            ' Same as the five-argument overload, with a second description passed to ScanResult.
            Dim contData As New ScanResult(operation, regkey, regkeyvalue, data, description, description2)
            'Is escaping enabled?
            If ResultFilter.IsExcluded(operation, regkey) Then
                Return
            End If
            If m_AddHandled Then
                contData.IsHandled = True
            End If
            RaiseResultFound(contData)
        End Sub

        Protected Sub New()

        End Sub
    End Class
End Namespace
