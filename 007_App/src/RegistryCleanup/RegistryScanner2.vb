' Reads every value under the HKLM key boc. It reports the values that ExclusionRules.ky accepts,
' or whose data reads as the number 0, with the fixed fields boe, bof and bog. rp, rq and rr hold
' the open key, the current value name and its data as text during the loop.
Namespace RegistryCleanup
Public Class RegistryScanner2 : Inherits RegistryScannerBase

    Protected Overrides Sub StartScan()
        ScanRegistry()
    End Sub

    Public Sub ScanRegistry()
        GetTipLabel().Text = ResourceStrings.bob()
        ThrowIfCancelled()
        Try
            ' The key is opened with write access. When it is missing, OpenSubKey returns Nothing
            ' and GetValueNames then throws; the outer handler logs this, so no result is
            ' reported.
            rp = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceStrings.boc(), True)
            For Each valueName As String In rp.GetValueNames()
                rq = valueName
                GetTipLabel().Text = String.Concat(ResourceStrings.bod(), rq)
                ThrowIfCancelled()
                Try
                    rr = CStr(rp.GetValue(rq, ResourceStrings.bkp()))
                    If ExclusionRules.ky(rq) Then
                        AddResult(ResourceStrings.boe(), ResourceStrings.boc(), rq, rr, ResourceStrings.bof(), ResourceStrings.bog())
                    ElseIf CDbl(rr) = 0 Then
                        AddResult(ResourceStrings.boe(), ResourceStrings.boc(), rq, CStr(0), ResourceStrings.bof(), ResourceStrings.bog())
                    End If
                Catch Ex As ScanCancelException
                    Throw
                Catch Ex As Exception
                    NorlaRia.Base.MessageForm.LogException(Ex)
                End Try
            Next
        Catch Ex As ScanCancelException
            Throw
        Catch Ex As Exception
            NorlaRia.Base.MessageForm.LogException(Ex)
        End Try
    End Sub

End Class
End Namespace
