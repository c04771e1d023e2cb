' Reads the values of one HKEY_LOCAL_MACHINE subkey named in resource text. It records an entry
' for each value whose data passes FileHelper.Ur, either as it stands or after being prefixed with
' the system folder's parent path and a resource separator. The tip label shows progress, and
' CheckRunning is called before the key opens and before each value. ScanAbortException is
' rethrown at both levels. Other errors inside the loop are reported per value, so one bad value
' does not end the scan.
Namespace Scanning
Public Class RegistryScanner
    Inherits RegistryRuleBase

    Public Sub New()
        y0y = True
    End Sub

    Protected Overrides Sub StartScan()
        ScanRegistry()
    End Sub

    Public Sub ScanRegistry()
        MyBase.GetTipLabel().Text = Global.Z.ResourceText.ff()
        MyBase.GetTipLabel().Refresh()
        MyBase.CheckRunning()

        Try
            Dim strOutput As String
            ' OpenSubKey returns Nothing for a missing key. GetValueNames then throws, the outer
            ' Catch reports it, and Finally skips Close.
            bb = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Global.Z.ResourceText.fg())
            For Each bc In bb.GetValueNames()
                MyBase.GetTipLabel().Text = Global.Z.ResourceText.fh() & bc
                MyBase.GetTipLabel().Refresh()
                MyBase.CheckRunning()
                Try
                    ' The second argument is the default returned when the value has vanished
                    ' since it was listed.
                    strOutput = CStr(bb.GetValue(bc, Global.Z.ResourceText.co()))

                    If (Global.Removal.FileHelper.Ur(strOutput)) Then
                        MyBase.AddRecord(Global.Z.ResourceText.fi(), Global.Z.ResourceText.fg(), bc, strOutput, Global.Z.ResourceText.fj())
                    Else
                        ' For example, with the system folder at C:\Windows\System32, the parent
                        ' is C:\Windows, and the resource text and the value data are appended to
                        ' it.
                        If (Global.Removal.FileHelper.Ur(IO.Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString() & Global.Z.ResourceText.fk() & strOutput)) Then
                            MyBase.AddRecord(Global.Z.ResourceText.fi(), Global.Z.ResourceText.fg(), bc, strOutput, Global.Z.ResourceText.fj())
                        End If
                    End If
                Catch ex As Global.Removal.ScanAbortException
                    Throw
                Catch ex As Exception
                    __n6b86b273ff34fce19d6b804e.ErrorReporter.Wh(ex)
                End Try
            Next
        Catch ex As Global.Removal.ScanAbortException
            Throw
        Catch ex As Exception
            __n6b86b273ff34fce19d6b804e.ErrorReporter.Wh(ex)
        Finally
            ' The key is closed on every path, including abort.
            If bb IsNot Nothing Then bb.Close()
        End Try
    End Sub
End Class
End Namespace
