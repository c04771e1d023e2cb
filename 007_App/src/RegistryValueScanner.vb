' Scans the value names of the Session Manager key under HKLM and records some of them through
' AddEntry. Before each value it updates the status text and checks for cancellation.
' PanelException passes up unchanged, while other errors are logged and the scan goes on.
#Region "Namespace Imports"

Imports Microsoft.Win32

#End Region

#Region "Class Declaration"
Public Class RegistryValueScanner
    Inherits RegistryScanner

    Public Sub New()
        MyBase.New()
#Region "Run-Time Parameters Block Initialization"
        AddEnabled = True
#End Region
    End Sub

#Region "Methods"

    Protected Overrides Sub Execute()
        ScanRegistryValues()
    End Sub

    Public Sub ScanRegistryValues()
        Dim subkName As String = "System\CurrentControlSet\Control\Session Manager\"
        SetStatusText(subkName)
        CheckCancelled()
        Try
            ' If the key is missing, the scan ends with no entries.
            ProgramKey = Registry.LocalMachine.OpenSubKey(subkName, True)
            If ProgramKey Is Nothing Then
                Exit Try
            End If
            Dim values = ProgramKey.GetValueNames, i As Integer = 0
            While i < values.Length
                ValueName = values(i)
                SetStatusText(subkName & ValueName)
                CheckCancelled()
                ' Each value has its own Try, so one bad value is logged and skipped without
                ' ending the loop.
                Try
                    InstallPath = CStr(ProgramKey.GetValue(ValueName, ""))
                    Dim hasUnnecessaryValue As Boolean = (Not CommandPathResolver.IsInstalledProgram(ValueName))

                    If hasUnnecessaryValue Then
                        ' A name that IsInstalledProgram rejects must hold a number. "0" is
                        ' recorded as 0 and "5" gives no entry. Text such as "abc" makes CDbl
                        ' throw, so that value is logged and skipped.
                        Dim hasAppropriateValue As Boolean = (CDbl(InstallPath) <> 0)
                        If Not hasAppropriateValue Then
                            AddEntry(subkName, "", ValueName, CStr(0), "", "")
                        End If
                    Else
                        AddEntry(subkName, "", ValueName, InstallPath, "", "")
                    End If
                Catch ex As PanelException
                    Throw
                Catch ex As Exception
                    ErrorLogger.a(ex)
                End Try
                i += 1
            End While
        Catch ex As PanelException
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try

    End Sub


#End Region

End Class

#End Region
