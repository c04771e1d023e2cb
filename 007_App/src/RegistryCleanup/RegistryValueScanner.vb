' Reads every value under one local machine key and tests its data with ExclusionRules.Matches,
' first as stored and then with the parent of the system folder and a separator put in front. A
' value that matches either way is reported once, with the same description. Each value is checked
' in its own Try, so one failure is logged and the loop goes on. ScanCancelException is rethrown
' to stop the scan, and the key is closed in Finally.
Imports Microsoft.Win32

Namespace RegistryCleanup
    Public Class RegistryValueScanner
        Inherits RegistryScannerBase

        Protected Overrides Sub StartScan()
            ScanMachineValues()
        End Sub

        Public Sub ScanMachineValues()
            TipLabel.Text = ResourceStrings.GetValueScanTitle()
            TipLabel.Refresh()
            ThrowIfCancelled()
            Dim ex As Exception
            Try
                m_RegKey = Registry.LocalMachine.OpenSubKey(ResourceStrings.GetValuesKeyPath())
                For Each m_Name In m_RegKey.GetValueNames()
                    TipLabel.Text = ResourceStrings.GetCheckingValueText() & m_Name
                    TipLabel.Refresh()
                    ThrowIfCancelled()
                    Try
                        ' A missing value yields the GetEmptyText text. Data that CStr cannot turn
                        ' into a string throws, and only that value is skipped and logged.
                        Dim path As String = CStr(m_RegKey.GetValue(m_Name, ResourceStrings.GetEmptyText()))
                        If ExclusionRules.Matches(path) Then
                            AddResult(ResourceStrings.GetLocalMachineText(), ResourceStrings.GetValuesKeyPath(), m_Name, path, ResourceStrings.GetMissingFileText())
                        ElseIf ExclusionRules.Matches(String.Concat(System.IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), ResourceStrings.GetPathSeparator(), path)) Then
                            AddResult(ResourceStrings.GetLocalMachineText(), ResourceStrings.GetValuesKeyPath(), m_Name, path, ResourceStrings.GetMissingFileText())
                        End If
                    Catch cancel As ScanCancelException
                        Throw
                    Catch ex
                        NorlaRia.Base.MessageForm.LogException(ex)
                    End Try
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
