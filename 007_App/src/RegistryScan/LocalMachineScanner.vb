' Checks the value names under two HKEY_LOCAL_MACHINE keys, Strings2.brv and Strings2.bry. It
' reports entries whose data is the bhd fallback, and entries whose name, joined onto the data, is
' flagged by PathChecker.Vv. StartScan calls ScanLocalMachineValues, which runs the same loop once
' for each key. The loop reuses the inherited ob field for the open key and oc for the current
' value name. Each pass closes ob in its Finally block, and each value has its own Try, so one bad
' value does not end the pass.
Namespace RegistryScan

    Public Class LocalMachineScanner : Inherits ScanBase

        Protected Overrides Sub StartScan()
            Me.ScanLocalMachineValues()
        End Sub

        Public Sub ScanLocalMachineValues()

            GetStatusLabel().Text = Strings2.bru()
            ' Refresh redraws the label at once, so the new text appears without waiting for the
            ' next paint.
            GetStatusLabel().Refresh()

            CheckRunning()

            Dim value As String
            Dim value2 As String

            Try
                ' If the key is missing, ob is Nothing and GetValueNames throws. The error is
                ' logged, the Finally block skips Close, and the second pass still runs.
                ob = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Strings2.brv())

                For Each nameControler As String In ob.GetValueNames()

                    oc = nameControler

                    GetStatusLabel().Text = String.Concat(Strings2.brw(), oc)
                    GetStatusLabel().Refresh()

                    CheckRunning()

                    Try

                        ' GetValue returns the bhd fallback when the value is absent. Data that
                        ' cannot convert to String throws, and that error is logged for this value
                        ' only.
                        value = CType(ob.GetValue(oc, Strings2.bhd()), String)

                        If value = Strings2.bhd() Then

                            AddResult(Strings2.bjp(), Strings2.brv(), oc, Strings2.bhd(), Strings2.brx())

                        Else
                            ' Složitá cesta k souboru, nečííslováno
                            If value.EndsWith(Strings2.bhb()) Then
                                ' The value name is treated as a file name under the data. If the
                                ' data already ends with the bhb separator, the name is appended
                                ' directly; otherwise the separator is inserted first, so exactly
                                ' one separator sits between them. Only the check uses this joined
                                ' path; the report carries the data as it was read.
                                value2 = String.Concat(value, oc)
                            Else
                                value2 = String.Concat(value, Strings2.bhb(), oc)
                            End If


                            If PathChecker.Vv(value2) Then
                                AddResult(Strings2.bjp(), Strings2.brv(), oc, value, Strings2.brx())
                            End If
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
            Finally
                If ob IsNot Nothing Then ob.Close()
            End Try


            Try
                ' The second pass is identical to the first, but reads the bry key and reports bry
                ' as the key path.
                ob = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Strings2.bry())

                For Each nameControler As String In ob.GetValueNames()

                    oc = nameControler

                    GetStatusLabel().Text = String.Concat(Strings2.brz(), oc)
                    GetStatusLabel().Refresh()

                    CheckRunning()

                    Try

                        value = CType(ob.GetValue(oc, Strings2.bhd()), String)

                        If value = Strings2.bhd() Then
                            AddResult(Strings2.bjp(), Strings2.bry(), oc, Strings2.bhd(), Strings2.brx())
                        Else
                            ' Složitá cesta k souboru, nečííslováno
                            If value.EndsWith(Strings2.bhb()) Then
                                value2 = String.Concat(value, oc)
                            Else
                                value2 = String.Concat(value, Strings2.bhb(), oc)
                            End If


                            If PathChecker.Vv(value2) Then
                                AddResult(Strings2.bjp(), Strings2.bry(), oc, value, Strings2.brx())
                            End If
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
            Finally
                If ob IsNot Nothing Then ob.Close()
            End Try

        End Sub

    End Class

End Namespace
