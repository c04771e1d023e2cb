' Scans the values of one registry key under HKEY_LOCAL_MACHINE, opened writable, and adds a
' flagged record for each value whose name passes Removal.FileHelper.Ur or whose data is numeric
' zero. CheckRunning runs before the scan and before each value. ScanAbortException is rethrown at
' both levels, while other errors are reported: the loop continues after a per-value error and the
' scan ends after an outer one.
Namespace Scanning
Public Class RegistryScanner4
    Inherits RegistryRuleBase

    Protected Overrides Sub StartScan()
        ScanRegistry()
    End Sub

#Region "Scan"
    Public Sub ScanRegistry()
        GetTipLabel().Text = ResourceText.hd()
        CheckRunning()

        Try
            ' If the key is absent, OpenSubKey returns Nothing, so the loop throws and the outer
            ' handler reports it.
            scanKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ResourceText.he(), True)

            For Each valueName In scanKey.GetValueNames()

                GetTipLabel().Text = ResourceText.hf() & valueName
                CheckRunning()

                Try
                    valueData = scanKey.GetValue(valueName, ResourceText.co())
                    If Removal.FileHelper.Ur(valueName) Then
                        AddRecordWithFlag(ResourceText.fi(), ResourceText.he(), valueName, valueData, ResourceText.hg(), ResourceText.asl())
                    ElseIf IsNumeric(valueData) AndAlso valueData = 0 Then
                        AddRecordWithFlag(ResourceText.fi(), ResourceText.he(), valueName, 0, ResourceText.hg(), ResourceText.asl())
                    End If
                Catch ex As Removal.ScanAbortException
                    Throw
                Catch ex As Exception
                    ErrorReporter.Wh(ex)
                End Try
            Next
        Catch ex As Removal.ScanAbortException
            Throw
        Catch ex As Exception
            ErrorReporter.Wh(ex)
        Finally
            If scanKey IsNot Nothing Then scanKey.Close()
        End Try
    End Sub
#End Region

#Region "Scan-API"
    Private scanKey As Microsoft.Win32.RegistryKey
    Private valueName As String
    Private valueData As String
#End Region

    Public Sub New()
        y0y = True
    End Sub

End Class
End Namespace
