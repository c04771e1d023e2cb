' Registry-specific base for the scanners: two emptiness tests on a subkey, plus the AddResult
' overloads that filter findings and publish them through the inherited RaiseResultFound. Both
' tests open the subkey read-only and dispose it in Finally. Both hold a lock on the ScanBase
' type, so only one test runs at a time across all scanners and threads. Any error except
' ControlFlowException becomes False.
Imports Microsoft.Win32

Namespace RegistryScan
Public MustInherit Class ScanBase
    Inherits ScanNotifier(Of ScanResult)

    ''' <summary>
    ''' When set, every result this scanner reports is flagged IsSuspicious.
    ''' </summary>
    Public markAsSuspicious As Boolean
    
    ''' <summary>
    ''' True only for a key with no subkeys, fewer than two values, and no value other than the
    ''' default-named one, whose data, if present, equals DefaultValueName. A missing key makes
    ''' SubKeyCount throw, which is logged and gives False.
    ''' </summary>
    Protected Function IsEmptySubKey(mainKey as Microsoft.Win32.RegistryKey, subKeyName As String) As Boolean
        SyncLock GetType(ScanBase)
            Try
                Dim subkey As Microsoft.Win32.RegistryKey = mainKey.OpenSubKey(subKeyName, False)

                Try
                    'How many subkeys does the given subkey have?
                    If subkey.SubKeyCount = 0 Then
                        If subkey.ValueCount < 2 AndAlso subkey.GetValue(Strings2.DefaultValueName(), Strings2.DefaultValueName()) = Strings2.DefaultValueName() Then
                        
                            For Each valname As String In subkey.GetValueNames
                                If valname <> Strings2.DefaultValueName() Then Return false
                            Next
                        
                            Return true
                        Else
                            Return false
                        End If
                    End If
                    
                    Return false
                
                Finally
                    subkey?.Dispose
                End Try
            
            Catch ex As ControlFlowException                
                Throw
            Catch ex As Exception
                ErrorLogger.Log(ex)
                Return false
            End Try
        End SyncLock
    End Function
    
    ''' <summary>
    ''' Unlike IsEmptySubKey, this ignores subkeys and requires the default-named value to be
    ''' absent; a missing key gives False directly. For example, no values gives True, one value
    ''' with another name gives False, and two values give False at once.
    ''' </summary>
    Protected Function HasNoValues(mainkey as Microsoft.Win32.RegistryKey, ByVal subKeyName As String) As Boolean
        SyncLock GetType(ScanBase)
            Try
                Dim subkey as Microsoft.Win32.RegistryKey = mainkey.OpenSubKey(subKeyName, False)
            
                If subkey Is Nothing Then Return False
                
                Try
                If subkey.ValueCount < 2 AndAlso subkey.GetValue(Strings2.DefaultValueName(), Nothing) Is Nothing Then
                    For Each valname As String In subkey.GetValueNames
                        If valname <> Strings2.DefaultValueName() Then Return false
                    Next
                    
                    Return True
                Else
                    Return false
                End If
                Finally
                    subkey.Dispose
                End Try
            
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.Log(ex)
                Return false
            End Try   
        End SyncLock
    End Function
    
#Region "Useful functions for registry scanners"

    Protected Sub AddResult(ByVal keyname As String, ByVal path As String, ByVal valuename As String, ByVal value As String, ByVal explanation As String)
        Dim item As ScanResult = New ScanResult(keyname, path, valuename, value, explanation)
        
        ' An excluded keyname and path pair is dropped before flagging, so no event is raised for
        ' it.
        If ResultFilter.IsExcluded(keyname, path) Then
            Return
        End If
            
        If markAsSuspicious Then
            item.IsSuspicious = True
        End If
        
        Me.RaiseResultFound(item)
    End Sub
    
    ''' <summary>
    ''' Same as the other overload, except that the ScanResult is built with overridenGuid.
    ''' </summary>
    Protected Sub AddResult(ByVal keyname As String, ByVal path As String, ByVal valuename As String, ByVal value As String, ByVal explanation As String, overridenGuid As String)
        Dim item As ScanResult = New ScanResult(keyname, path, valuename, value, explanation, overridenGuid)

        If ResultFilter.IsExcluded(keyname, path) Then
            Return
        End If
        
        If markAsSuspicious Then
            item.IsSuspicious = True
        End If

        Me.RaiseResultFound(item)
    End Sub
#End Region
End Class
End Namespace
