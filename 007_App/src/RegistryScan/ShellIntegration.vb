Imports Microsoft.Win32
Imports System.IO

Namespace RegistryScan
    <Tweak()> _
    Friend Class ShellIntegration
        Inherits TweakBase
        Implements ITweak

#Region "ITweak"
        Public Function GetTitle() As String Implements ITweak.GetTitle
            Return ScanStrings.ShellIntegrationTitle()
        End Function

        Public Function GetDescription() As String Implements ITweak.GetDescription
            Return ScanStrings.ShellIntegrationDescription()
        End Function

        ''' <summary>
        ''' Runs a system tool and scans its output for the marker line. It then reads three more
        ''' lines, as count goes 1, 2, 3 and the loop exits at 3 &gt; 2. The text after the first
        ''' colon of the third line, trimmed and lowercased, is compared with the enabled state.
        ''' </summary>
        Public Function IsApplied() As Boolean Implements ITweak.IsApplied
            Dim proc As Process = Nothing
            Dim reader As StreamReader = Nothing
            Try
                proc = New Process()
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.RedirectStandardOutput = True
                proc.StartInfo.CreateNoWindow = True
                proc.StartInfo.FileName = Environment.SystemDirectory.ToString() & ScanStrings.StateToolFile()
                proc.StartInfo.Arguments = ScanStrings.StateToolArguments()
                proc.Start()
                reader = proc.StandardOutput
                While (Not reader.EndOfStream)
                    If (reader.ReadLine.Contains(ScanStrings.StateSectionMarker())) Then
                        Dim count As Int16 = 0
                        Dim line As String
                        Dim limit As Int16
                        Do
                            line = reader.ReadLine()
                            count += 1
                            limit = 2
                        Loop While (count <= limit)
                        Return Trim(line.Split(":"c)(1)).ToLower() = ScanStrings.EnabledState()
                    End If
                End While
                reader.Close()
                proc.Close()
            Catch
            Finally
                If reader IsNot Nothing Then reader.Close()
                If proc IsNot Nothing Then proc.Close()
            End Try
            Return False
        End Function

        Public Sub ApplyChange(ByVal value As Boolean) Implements ITweak.ApplyChange
            Try
                If value Then
                    ' Runs hidden and waits at most 5000 ms for the command to finish. Errors are
                    ' swallowed.
                    Shell(ScanStrings.EnableCommand(), AppWinStyle.Hide, True, 5000)
                Else
                    Shell(ScanStrings.DisableCommand(), AppWinStyle.Hide, True, 5000)
                End If

                Key = Registry.CurrentUser
            Catch
            End Try
        End Sub
#End Region

    End Class
End Namespace
