' Scans the value names under two LocalMachine subkeys using the same steps for each. An entry is
' reported through Me.of when its data equals the fallback or when the path built from it passes
' PathChecker.xW. Progress text is refreshed for each name, and the shared key field oa is opened,
' read and closed in turn for each pass. A FatalException ends the scan. Any other error is logged
' and skips only the current value, or at the outer level the rest of that pass.
Namespace App.Settings
Public Class RegistryScanner2
    Inherits ScannerBase
    Protected Overrides Sub StartScan()
        ScanRegistry()
    End Sub
    Public Sub ScanRegistry()
        Me.mu().Text = Literals.bwb()
        Me.mu().Refresh()
        Me.my()
        Try
            oa = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Literals.bwc())
            Dim uninstallStringValues As String() = oa.GetValueNames()

            For Each ob In uninstallStringValues

                Me.mu().Text = Literals.bwd() & ob
                Me.mu().Refresh()
                Me.my()

                Try
                    ' Data equal to Literals.akt() cannot be told apart from the fallback here,
                    ' and is reported with that fallback.
                    Dim uninstallString As String = CStr(oa.GetValue(ob, Literals.akt()))

                    If uninstallString = Literals.akt() Then
                        Me.of(Literals.bgg(), Literals.bwc(), ob, Literals.akt(), Literals.bwe())
                    Else

                        Dim sParsed As String
                        ' Joins the data and the value name with the Literals.ake() separator. The
                        ' separator is added only when the data does not already end with it, so
                        ' it is never doubled.
                        If uninstallString.EndsWith(Literals.ake()) Then
                            sParsed = uninstallString & ob
                        Else
                            sParsed = uninstallString & Literals.ake() & ob
                        End If
                        If PathChecker.xW(sParsed) Then
                            Me.of(Literals.bgg(), Literals.bwc(), ob, uninstallString, Literals.bwe())
                        End If

                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    'Ignore it
                    ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            'Ignore
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        Finally
            ' Closing in Finally releases the key even when a failure happens mid-loop. If
            ' OpenSubKey returned Nothing, GetValueNames throws, the outer Catch logs it, and this
            ' check skips the close.
            If oa IsNot Nothing Then oa.Close()
        End Try

        Try
            oa = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Literals.bwf())
            Dim uninstallStringValues As String() = oa.GetValueNames()

            For Each ob In uninstallStringValues

                Me.mu().Text = Literals.bwg() & ob
                Me.mu().Refresh()
                Me.my()

                Try
                    Dim uninstallString As String = CStr(oa.GetValue(ob, Literals.akt()))

                    If uninstallString = Literals.akt() Then
                        Me.of(Literals.bgg(), Literals.bwf(), ob, Literals.akt(), Literals.bwe())
                    Else

                        Dim sParsed As String
                        If uninstallString.EndsWith(Literals.ake()) Then
                            sParsed = uninstallString & ob
                        Else
                            sParsed = uninstallString & Literals.ake() & ob
                        End If
                        If PathChecker.xW(sParsed) Then
                            Me.of(Literals.bgg(), Literals.bwf(), ob, uninstallString, Literals.bwe())
                        End If

                    End If
                Catch ex As FatalException
                    Throw
                Catch ex As Exception
                    'Ignore it
                    ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Next

        Catch ex As FatalException
            Throw
        Catch ex As Exception
            'Ignore
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        Finally
            If oa IsNot Nothing Then oa.Close()
        End Try
    End Sub

End Class
End Namespace
