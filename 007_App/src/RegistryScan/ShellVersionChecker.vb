' Implements IRegistryItem by running programs rather than reading a registry key, and is marked
' ExcludeFromScan. The getter starts an executable from the system directory with output captured
' and no window, then parses its text. The setter runs one of two shell commands, hidden, and
' waits up to five seconds.
Imports Microsoft.Win32

Namespace RegistryScan
    <ExcludeFromScan()> _
    Friend Class ShellVersionChecker
        Inherits RegistryHiveBase
        Implements IRegistryItem

#Region " Properties "

        Public ReadOnly Property ShellTitle() As String Implements IRegistryItem.DisplayName
            Get
                Return Strings2.cqk
            End Get
        End Property

        Public ReadOnly Property ShellSummary() As String Implements IRegistryItem.Description
            Get
                Return Strings2.cqj
            End Get
        End Property

        Public Property IsInstalled() As Boolean Implements IRegistryItem.Enabled
            Get
                Dim sp As Process = Nothing
                Dim stdOutput As IO.StreamReader = Nothing
                Try
                    sp = New Process()
                    sp.StartInfo.UseShellExecute = False
                    sp.StartInfo.RedirectStandardOutput = True
                    sp.StartInfo.CreateNoWindow = True
                    sp.StartInfo.FileName = System.Environment.SystemDirectory.ToString() + Strings2.bmw
                    sp.StartInfo.Arguments = Strings2.bmx
                    sp.Start()
                    stdOutput = sp.StandardOutput
                    Do While (stdOutput.EndOfStream = False)

                        ' When a line contains Strings2.bmy, the next three lines are read and
                        ' only the third is parsed. Its text after the first colon (up to any
                        ' second colon), trimmed and lowercased, must equal Strings2.bmz. For
                        ' example, "Label : X" gives "x".
                        If (stdOutput.ReadLine.Contains(Strings2.bmy)) Then
                            Dim s As String
                            For i As Int16 = 0 To 2
                                s = stdOutput.ReadLine()
                            Next
                            ' Returning inside the Try still runs the Finally, which closes the
                            ' stream and the process. A line without a colon, or output that ends
                            ' early, throws into the empty Catch, and the getter returns False.
                            Return (Trim(s.Split(":"c)(1)).ToLower = Strings2.bmz)
                        End If
                    Loop
                    stdOutput.Close()
                    sp.Close()
                Catch

                Finally
                    If stdOutput IsNot Nothing Then stdOutput.Close()
                    If sp IsNot Nothing Then sp.Close()
                End Try
                Return False
            End Get
            Set(ByVal fix As Boolean)
                Try

                    If fix Then
                        ' Shell waits for the command to exit, but for no longer than 5000 ms. Any
                        ' failure is swallowed, so the caller gets no error either way.
                        Shell(Strings2.bmu, AppWinStyle.Hide, True, 5000)
                    Else
                        Shell(Strings2.bmv, AppWinStyle.Hide, True, 5000)
                    End If
                    key = Registry.CurrentUser

                Catch

                End Try
            End Set
        End Property

#End Region

#Region " Constructors "

        Sub New()
        End Sub

#End Region

    End Class
End Namespace
