' Boolean tweaker whose value reads and sets a startup state through external system commands.
' Reading Value runs a hidden program from the system directory and parses its standard output.
' Writing Value runs a hidden shell command chosen by the flag, then points the shared registry
' root key at the current user. Errors in either direction are swallowed.
Imports System.IO
Imports Microsoft.Win32

<VistaOnly()>
Friend Class StartupManager
    Inherits RegistryAccessBase
    Implements IBooleanTweaker

    Public ReadOnly Property Title() As String Implements IBooleanTweaker.Name
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Summary() As String Implements IBooleanTweaker.Description
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property IsActive() As Boolean
        Get
            Dim proc As Process
            Dim reader As StreamReader
            Dim line As String

            Try
                proc = New Process()
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.RedirectStandardOutput = True
                proc.StartInfo.CreateNoWindow = True
                proc.StartInfo.FileName = Environment.SystemDirectory.ToString() & ""
                proc.StartInfo.Arguments = ""
                proc.Start()
                reader = proc.StandardOutput

                ' At the first matching line, the third line after it is split on a colon; the
                ' trimmed, lowercased text after the colon decides the result. If no line matches
                ' or anything throws, the result is False.
                Do While Not reader.EndOfStream
                    If reader.ReadLine().Contains("") Then
                        For count As Short = 0 To 2
                            line = reader.ReadLine()
                        Next
                        Return Trim(line.Split(":"c)(1)).ToLower() = ""
                    End If
                Loop

                reader.Close()
                proc.Close()
            Catch
            End Try

            Return False
        End Get
    End Property

    Public WriteOnly Property RunAtStartup() As Boolean
        Set(ByVal value As Boolean)
            Try
                If value Then
                    ' Each branch waits up to 5000 milliseconds for the command before going on.
                    Shell("", AppWinStyle.Hide, True, 5000)
                Else
                    Shell("", AppWinStyle.Hide, True, 5000)
                End If
                ' Runs only if the shell call did not throw.
                RegistryAccessBase.RootKey = Registry.CurrentUser
            Catch
            End Try
        End Set
    End Property

    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            Return IsActive
        End Get
        Set(ByVal value As Boolean)
            RunAtStartup = value
        End Set
    End Property

End Class
