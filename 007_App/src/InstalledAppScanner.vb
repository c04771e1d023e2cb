' Scans the values of one registry key under LocalMachine and reports each value whose data passes
' CommandPathResolver.IsInstalledProgram, either as stored or with the parent of the system folder
' prefixed. It runs as the worker body through Execute. Every match goes through the inherited
' AddEntry, which filters and raises Progress.
Imports System.IO
Imports Microsoft.Win32

Public Class InstalledAppScanner
    Inherits RegistryScanner

    Protected Overrides Sub Execute()
        ScanInstalledApps()
    End Sub

    Public Sub ScanInstalledApps()
        SetStatusText("")
        ' Throws PanelException at once if Stop was already called, so no key is opened for a
        ' cancelled run.
        CheckCancelled()
        Try
            ProgramKey = Registry.LocalMachine.OpenSubKey("")
            If ProgramKey IsNot Nothing Then
                For Each name As String In ProgramKey.GetValueNames()
                    ' ValueName is an inherited field, so it holds the value being checked while
                    ' its status text is shown.
                    ValueName = name
                    SetStatusText("" & ValueName)
                    CheckCancelled()
                    Try
                        Dim command As String = CStr(ProgramKey.GetValue(ValueName, ""))
                        ' The stored data is tried first; only if that fails is it tried again as
                        ' a path built from the system folder's parent, and a pass on either adds
                        ' the same entry.
                        If CommandPathResolver.IsInstalledProgram(command) Then
                            AddEntry("", "", ValueName, command, "")
                        ElseIf CommandPathResolver.IsInstalledProgram(String.Concat(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)), "", command)) Then
                            AddEntry("", "", ValueName, command, "")
                        End If
                    Catch ex As PanelException
                        ' Cancellation must escape the per-value handler, because the general
                        ' Catch below would otherwise log it and keep scanning; any other error
                        ' skips only this value.
                        Throw
                    Catch ex As Exception
                        ErrorLogger.a(ex)
                    End Try
                Next
            End If
        Catch ex As PanelException
            ' Rethrown so Run sees the cancellation; a failure to open or enumerate the key is
            ' logged and ends the scan.
            Throw
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return
        End Try
    End Sub

    Public Sub New()
    End Sub
End Class
