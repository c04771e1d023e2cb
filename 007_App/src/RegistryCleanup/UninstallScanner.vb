' Checks the value names under two HKLM keys and reports each entry whose data is missing or whose
' joined path passes ExclusionRules.ky. StartScan only runs ScanRegistry, which treats each key
' the same way: open it, loop over its value names, update the tip label, check for cancel, then
' close it. A ScanCancelException is rethrown at every level, so a cancel ends the whole scan. Any
' other exception is logged; inside the loop it skips only that value.
Imports NorlaRia.Base
Imports Microsoft.Win32

Namespace RegistryCleanup
    Public Class UninstallScanner
        Inherits RegistryScannerBase

        Protected Overrides Sub StartScan()
            ScanRegistry()
        End Sub

        ''' <summary>
        ''' The second key is still scanned if the first cannot be read. OpenSubKey returns Nothing
        ''' for a missing key, the resulting error is logged, and Finally skips Close.
        ''' </summary>
        Public Sub ScanRegistry()
            GetTipLabel().Text = ResourceStrings.bzt()
            GetTipLabel().Refresh()
            ThrowIfCancelled()
            Dim value As String, fullPath As String
            Try
                ' The key opened here is kept in rp and closed in Finally; rq holds the current
                ' value name.
                rp = Registry.LocalMachine.OpenSubKey(ResourceStrings.bzu())
                Dim names As String() = rp.GetValueNames()
                For i As Integer = 0 To names.Length - 1
                    rq = names(i)
                    ' Refresh repaints the label at once, so the name shows while the loop keeps
                    ' running.
                    GetTipLabel().Text = ResourceStrings.bzv() & rq
                    GetTipLabel().Refresh()
                    ThrowIfCancelled()
                    Try
                        ' bkp() is also the fallback here, so data equal to it is reported the
                        ' same way as a missing value. CStr throws for data it cannot convert,
                        ' such as a string array; the inner Catch logs it and moves on.
                        value = CStr(rp.GetValue(rq, ResourceStrings.bkp()))
                        If value = ResourceStrings.bkp() Then
                            AddResult(ResourceStrings.boe(), ResourceStrings.bzu(), rq, ResourceStrings.bkp(), ResourceStrings.bzw())
                        Else
                            ' The separator from bkk() is added only when the data does not
                            ' already end with it, so no second separator appears at the join.
                            If value.EndsWith(ResourceStrings.bkk()) Then
                                fullPath = value & rq
                            Else
                                fullPath = value & ResourceStrings.bkk() & rq
                            End If
                            If ExclusionRules.ky(fullPath) Then
                                AddResult(ResourceStrings.boe(), ResourceStrings.bzu(), rq, value, ResourceStrings.bzw())
                            End If
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    End Try
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            Finally
                If rp IsNot Nothing Then rp.Close()
            End Try
            Try
                ' Same steps for the second key, using bzy() as the label prefix and tagging
                ' results with bzx().
                rp = Registry.LocalMachine.OpenSubKey(ResourceStrings.bzx())
                Dim names As String() = rp.GetValueNames()
                For i As Integer = 0 To names.Length - 1
                    rq = names(i)
                    GetTipLabel().Text = ResourceStrings.bzy() & rq
                    GetTipLabel().Refresh()
                    ThrowIfCancelled()
                    Try
                        value = CStr(rp.GetValue(rq, ResourceStrings.bkp()))
                        If value = ResourceStrings.bkp() Then
                            AddResult(ResourceStrings.boe(), ResourceStrings.bzx(), rq, ResourceStrings.bkp(), ResourceStrings.bzw())
                        Else
                            If value.EndsWith(ResourceStrings.bkk()) Then
                                fullPath = value & rq
                            Else
                                fullPath = value & ResourceStrings.bkk() & rq
                            End If
                            If ExclusionRules.ky(fullPath) Then
                                AddResult(ResourceStrings.boe(), ResourceStrings.bzx(), rq, value, ResourceStrings.bzw())
                            End If
                        End If
                    Catch ex As ScanCancelException
                        Throw
                    Catch ex As Exception
                        MessageForm.LogException(ex)
                    End Try
                Next
            Catch ex As ScanCancelException
                Throw
            Catch ex As Exception
                MessageForm.LogException(ex)
            Finally
                If rp IsNot Nothing Then rp.Close()
            End Try
        End Sub

        Public Sub New()
        End Sub
    End Class
End Namespace
