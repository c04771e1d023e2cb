' Reads every value under one HKEY_LOCAL_MACHINE subkey, opened with write access, and reports
' matching values through AddResult. If the subkey cannot be opened or read, the outer catch logs
' the error and the scan ends.
Imports Microsoft.Win32

Namespace RegistryScan
    Public Class RegistryScanner
        Inherits ScanBase

        Public Sub New()
            Me.oe = True
        End Sub

#Region " Implementation "

        Protected Overrides Sub StartScan()
            Me.ScanRegistryValues()
        End Sub

        Public Sub ScanRegistryValues()
            Me.GetStatusLabel().Text = Strings2.dcq()
            Me.CheckRunning()

            Try
                Me.ob = Registry.LocalMachine.OpenSubKey(Strings2.dcr(), True)
                Dim keys As String() = Me.ob.GetValueNames
                Dim i As Integer
                For i = 0 To keys.Length - 1
                    Me.oc = keys(i)

                    Me.GetStatusLabel().Text = Strings2.dcs() & Me.oc
                    Me.CheckRunning()
                    Try
                        Me.od = CStr(Me.ob.GetValue(Me.oc, Strings2.bhd()))
                        ' A value whose name PathChecker.Vv accepts is reported with its text. Any
                        ' other value is reported only when its text converts to zero, and then it
                        ' is reported as 0. Example: 0 is reported, 5 is not, and abc throws in
                        ' CDbl and is logged.
                        If PathChecker.Vv(Me.oc) Then
                            Me.AddResult(Strings2.bjp(), Strings2.dcr(), Me.oc, Me.od, Strings2.dct(), Strings2.bjk())
                        ElseIf CDbl(Me.od) = 0 Then
                            Me.AddResult(Strings2.bjp(), Strings2.dcr(), Me.oc, CStr(0), Strings2.dct(), Strings2.bjk())
                        End If
                    Catch ex As ControlFlowException
                        Throw
                    Catch ex As Exception
                        ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    End Try
                Next
            Catch ex As ControlFlowException
                Throw
            Catch ex As Exception
                ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            End Try
        End Sub

#End Region

    End Class
End Namespace
