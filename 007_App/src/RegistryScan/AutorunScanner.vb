' Scans the registry for entries that PathChecker.Vv flags and records them through AddResult, and
' also reports machine subkeys that hold no values. StartScan runs ScanMachineKeys first, then
' walks two fixed trees with ScanKey, which reads a key's values and then recurses depth-first
' through ScanSubKeys. ScanSubKeys skips keys that IsSkippedKey names and sends keys with the
' Strings2.bjx suffix to ScanEncodedValues, whose value names DecodeName partly ROT13-decodes. The
' methods share the fields timer_broker, tmp_text, nn_broker and if_reg_cleaned, so each reader
' finishes with them before the next step overwrites them. ControlFlowException is rethrown at
' every level and unwinds the whole scan unlogged, while any other exception is logged and the
' scan moves on.
Namespace RegistryScan
Partial Public Class AutorunScanner
    Inherits ScanBase

    Public Sub New()
        MyBase.New()
        ' Runs after MyBase.New, so whatever the base constructor left in flag_enabled is replaced
        ' by True.
        MyBase.flag_enabled = True
    End Sub

    ''' <summary>
    ''' Characters that match either IsAllowedChar pattern are copied unchanged, and every other
    ''' character goes through Rot13. For example, a 'q' that matches neither pattern becomes 'd'
    ''' (113 - 13 = 100). On a logged error the Strings2.bhd value is returned instead of a partial
    ''' result.
    ''' </summary>
    Private Function DecodeName(ByVal text As String) As String
        Try
            Dim result As String = Strings2.bhd() 'Result

            'Process
            For Each ch As Char In text
                If Not IsAllowedChar(ch) Then
                    ' Rot13 takes a String, so the Char is converted to a one-character string and
                    ' the returned string is appended.
                    result += Rot13(ch)
                Else
                    result += ch 'Save
                End If
            Next

            'Return result
            Return result
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        End Try
        Return Strings2.bhd()
    End Function

    ''' <summary>
    ''' Returns True as soon as either pattern matches. If a pattern check throws, the error is
    ''' logged and False is returned, so DecodeName treats the character as not allowed and rotates
    ''' it.
    ''' </summary>
    Public Shared Function IsAllowedChar(ByVal ch As Char) As Boolean
        Dim result As Boolean = False

        Try
            If MatchesFirstPattern(ch) OrElse MatchesSecondPattern(ch) Then Return True

            'Otherwise:
            result = False
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        End Try

        Return result
    End Function

    Public Shared Function MatchesFirstPattern(ByVal ch As Char) As Boolean
        ' The pattern is tested against a one-character string, so it judges that character alone.
        ' An invalid pattern throws here and is caught by IsAllowedChar.
        If Text.RegularExpressions.Regex.IsMatch(ch.ToString, Strings2.blp()) Then Return True
        Return False
    End Function

    Public Shared Function MatchesSecondPattern(ByVal ch As Char) As Boolean
        If Text.RegularExpressions.Regex.IsMatch(ch.ToString, Strings2.blo()) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Lower-cases the full path, then returns True if it contains Strings2.bjy or exactly equals
    ''' one of the listed Strings2 values. Because the comparison runs on the lower-cased path, a
    ''' listed value with an upper-case letter can never match. ScanSubKeys skips a matched key
    ''' together with its whole subtree.
    ''' </summary>
    Private Function IsSkippedKey(ByVal keyPath As String) As Boolean
        keyPath = keyPath.ToLower
        If keyPath.Contains(Strings2.bjy) Then Return True
        If keyPath.ToLower <> Strings2.bjz AndAlso keyPath <> Strings2.bka AndAlso keyPath <> Strings2.bkb AndAlso keyPath <> Strings2.bkc AndAlso keyPath <> Strings2.bkd AndAlso keyPath <> Strings2.bke AndAlso keyPath <> Strings2.bkf AndAlso keyPath <> Strings2.bkg AndAlso keyPath <> Strings2.bkh AndAlso keyPath <> Strings2.bki AndAlso keyPath <> Strings2.bkj AndAlso keyPath <> Strings2.bkk AndAlso keyPath <> Strings2.bkl AndAlso keyPath <> Strings2.bkm AndAlso keyPath <> Strings2.bkn AndAlso keyPath <> Strings2.bko AndAlso keyPath <> Strings2.bkp AndAlso keyPath <> Strings2.bkq AndAlso keyPath <> Strings2.bkr AndAlso keyPath <> Strings2.bks AndAlso keyPath <> Strings2.bkt AndAlso keyPath <> Strings2.bku AndAlso keyPath <> Strings2.bkv AndAlso keyPath <> Strings2.bkw AndAlso keyPath <> Strings2.bkx AndAlso keyPath <> Strings2.bky AndAlso keyPath <> Strings2.bkz AndAlso keyPath <> Strings2.bla AndAlso keyPath <> Strings2.blb AndAlso keyPath <> Strings2.ddy AndAlso keyPath <> Strings2.blc AndAlso keyPath <> Strings2.bld AndAlso keyPath <> Strings2.ble AndAlso keyPath <> Strings2.blf AndAlso keyPath <> Strings2.blg AndAlso keyPath <> Strings2.blh AndAlso keyPath <> Strings2.bli AndAlso keyPath <> Strings2.blj AndAlso keyPath <> Strings2.blk AndAlso keyPath <> Strings2.bll AndAlso keyPath <> Strings2.blm AndAlso keyPath <> Strings2.bln Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Letters are mapped by code: 97-109 and 65-77 add 13, while 110-122 and 78-90 subtract 13.
    ''' For example, 'a' (97) becomes 'n' (110) and 'N' (78) becomes 'A' (65). Every other character
    ''' keeps its code, and applying the function twice returns the original text.
    ''' </summary>
    Private Function Rot13(ByVal text As String) As String
        Try
            Dim result As String = Strings2.bhd() 'Result

            'Process
            For i = 0 To text.Length - 1
                Dim c As System.Char = System.Convert.ToChar(text.Substring(i, 1))
                Dim n As Integer = Asc(c)
                If ((n >= 97) And (n <= 109)) Then
                    n = (n + 13)
                ElseIf ((n >= 110) And (n <= 122)) Then
                    n = (n - 13)
                ElseIf ((n >= 65) And (n <= 77)) Then
                    n = (n + 13)
                ElseIf ((n >= 78) And (n <= 90)) Then
                    n = (n - 13)
                End If
                result += ChrW(n)
            Next

            'Return result
            Return result
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        End Try
        Return Strings2.bhd()
    End Function

    ''' <summary>
    ''' When the base reports the key as empty, a row is added with Strings2.bjp as the root label
    ''' and no value name or data. Failures are logged so the walk continues.
    ''' </summary>
    Private Sub CheckEmptySubKey(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            If MyBase.IsEmptySubKey(rootKey, keyPath) Then
                MyBase.AddResult(Strings2.bjp, keyPath, Strings2.bhd(), Strings2.bhd(), Strings2.bjq, Strings2.bjr)
            End If
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pre-order depth-first: each child is checked before its own children are visited, so every
    ''' descendant of keyPath is tested but keyPath itself is not. The per-child Try keeps one
    ''' failing branch from stopping its siblings.
    ''' </summary>
    Private Sub ScanEmptySubKeys(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            For Each STRsubKeys As String In ReadSubKeyNames(rootKey, keyPath, False)
                Try
                    'Process:
                    CheckEmptySubKey(rootKey, keyPath & Strings2.bhb & STRsubKeys)
                    ScanEmptySubKeys(rootKey, keyPath & Strings2.bhb & STRsubKeys)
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

    Private Sub CheckNoValues(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            ' The result is ANDed into the running verdict, so one key with values anywhere in the
            ' subtree leaves if_reg_cleaned False for the rest of that pass. ScanMachineKeys reads
            ' the flag and resets it.
            Me.if_reg_cleaned = Me.if_reg_cleaned And MyBase.HasNoValues(rootKey, keyPath)
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub

    Private Sub ScanNoValues(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            For Each STRsubKeys As String In ReadSubKeyNames(rootKey, keyPath, False)
                Try
                    'Process:
                    CheckNoValues(rootKey, keyPath & Strings2.bhb & STRsubKeys)
                    ScanNoValues(rootKey, keyPath & Strings2.bhb & STRsubKeys)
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
            ' A subtree that cannot be listed counts as not empty, so an unreadable key is never
            ' reported as valueless.
            Me.if_reg_cleaned = False
        End Try
    End Sub

    ''' <summary>
    ''' Only String and ExpandString data is read, and other kinds or values that fail to read get
    ''' Strings2.bhd as their data. The name is checked first and the data only when the name does
    ''' not match, so each value yields at most one result.
    ''' </summary>
    Private Sub ScanValues(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            MyBase.GetStatusLabel.Text = Strings2.bji & keyPath
            ' The key is opened read-only into the shared timer_broker, which the Finally closes.
            ' An OpenSubKey result of Nothing makes GetValueNames throw, which is logged and ends
            ' this key.
            MyBase.timer_broker = rootKey.OpenSubKey(keyPath, False)

            For Each valueName As String In MyBase.timer_broker.GetValueNames
                Try
                    If MyBase.timer_broker.GetValueKind(valueName) = Microsoft.Win32.RegistryValueKind.String OrElse _
                                       MyBase.timer_broker.GetValueKind(valueName) = Microsoft.Win32.RegistryValueKind.ExpandString Then
                        MyBase.tmp_text = MyBase.timer_broker.GetValue(valueName)
                    Else
                        MyBase.tmp_text = Strings2.bhd()
                    End If
                Catch ex As Exception
                    ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                    MyBase.tmp_text = Strings2.bhd()
                End Try
                Try
                    If PathChecker.Vv(valueName) Then 'Check register name
                        MyBase.AddResult(rootKey.Name, keyPath, valueName, MyBase.tmp_text, Strings2.bjj, Strings2.bjk)
                        MyBase.CheckRunning()
                    ElseIf MyBase.tmp_text <> Strings2.bhd AndAlso PathChecker.Vv(MyBase.tmp_text) Then 'Check register data
                        MyBase.AddResult(rootKey.Name, keyPath, valueName, MyBase.tmp_text, Strings2.bjj, Strings2.bjk)
                        MyBase.CheckRunning()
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
            If MyBase.timer_broker IsNot Nothing Then MyBase.timer_broker.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The key is disposed when the Using block ends, after the names array has already been
    ''' returned. If OpenSubKey returns Nothing, GetSubKeyNames throws NullReferenceException to the
    ''' caller, which logs it and skips that level.
    ''' </summary>
    Private Shared Function ReadSubKeyNames(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String, ByVal writable As Boolean) As String()
        Using key As Microsoft.Win32.RegistryKey = rootKey.OpenSubKey(keyPath, writable)
            Return key.GetSubKeyNames
        End Using
    End Function

    Private Sub ScanSubKeys(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            ' Opened for reading. If that fails, one error is logged and every subkey at this
            ' level is skipped.
            For Each STRsubKeys As String In ReadSubKeyNames(rootKey, keyPath, False)
                Try
                    If Not IsSkippedKey(keyPath & Strings2.bhb & STRsubKeys) Then
                        MyBase.GetStatusLabel.Text = Strings2.bji & keyPath & Strings2.bhb & STRsubKeys
                        MyBase.CheckRunning()
                        ' When keyPath equals Strings2.bhd, the child path is the bare subkey name
                        ' instead of being joined with the Strings2.bhb separator.
                        If keyPath <> Strings2.bhd Then
                            ' For keys whose lower-cased path ends with Strings2.bjx, the value
                            ' names are decoded instead of the values being read. Either way, the
                            ' walk continues into the key's children.
                            If (keyPath & Strings2.bhb & STRsubKeys).ToLower.EndsWith(Strings2.bjx) Then
                                ScanEncodedValues(rootKey, keyPath & Strings2.bhb & STRsubKeys)
                            Else
                                ScanValues(rootKey, keyPath & Strings2.bhb & STRsubKeys)
                            End If
                            ' ScanValues or ScanEncodedValues has already closed timer_broker by
                            ' this point, so the recursive call can reuse the shared field.
                            ScanSubKeys(rootKey, keyPath & Strings2.bhb & STRsubKeys)
                        Else
                            ScanValues(rootKey, STRsubKeys)
                            ScanSubKeys(rootKey, STRsubKeys)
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
        End Try
    End Sub

    ''' <summary>
    ''' The order is machine key checks first, then the Strings2.bjw tree under CurrentUser, then
    ''' the Strings2.ddx tree under LocalMachine. Each step logs its own errors, so a failure in one
    ''' does not stop the next; only ControlFlowException ends the scan.
    ''' </summary>
    Protected Overrides Sub StartScan()
        ScanMachineKeys()

        ScanKey(Microsoft.Win32.Registry.CurrentUser, Strings2.bjw)

        ScanKey(Microsoft.Win32.Registry.LocalMachine, Strings2.ddx)
    End Sub

    ''' <summary>
    ''' The root key's own values are read before its subtree, because ScanSubKeys only reads values
    ''' of the children it visits.
    ''' </summary>
    Public Sub ScanKey(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        ScanValues(rootKey, keyPath)
        ScanSubKeys(rootKey, keyPath)
    End Sub

    ''' <summary>
    ''' The first pass reports each subkey of Strings2.bjm whose path under Strings2.bjo holds no
    ''' values, nor does any descendant. For example, a key with a single value two levels down is
    ''' not reported. The second pass reports every empty descendant under Strings2.bjv for each
    ''' subkey of Strings2.bjt.
    ''' </summary>
    Public Sub ScanMachineKeys()
        MyBase.GetStatusLabel.Text = Strings2.bjl
        MyBase.CheckRunning()

        Try
            MyBase.timer_broker = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Strings2.bjm, False)
            'Process:
            For Each STRsubKeys As String In MyBase.timer_broker.GetSubKeyNames
                MyBase.nn_broker = STRsubKeys
                MyBase.GetStatusLabel.Text = Strings2.bjn & MyBase.nn_broker
                MyBase.CheckRunning()
                CheckNoValues(Microsoft.Win32.Registry.LocalMachine, Strings2.bjo & MyBase.nn_broker)
                ScanNoValues(Microsoft.Win32.Registry.LocalMachine, Strings2.bjo & MyBase.nn_broker)
                ' The flag is reset after every subkey so one key's verdict does not carry into
                ' the next.
                If Me.if_reg_cleaned Then MyBase.AddResult(Strings2.bjp, Strings2.bjo & MyBase.nn_broker, Strings2.bhd, Strings2.bhd, Strings2.bjq, Strings2.bjr)
                Me.if_reg_cleaned = True
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
            ' If the first pass fails, for example because the Strings2.bjm key cannot be opened,
            ' the second pass is skipped too.
            Exit Sub
        End Try

        MyBase.GetStatusLabel.Text = Strings2.bjs
        MyBase.CheckRunning()

        Try
            MyBase.timer_broker = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Strings2.bjt, False)

            'Process:
            For Each STRsubKeys As String In MyBase.timer_broker.GetSubKeyNames
                MyBase.nn_broker = STRsubKeys
                MyBase.GetStatusLabel.Text = Strings2.bju & MyBase.nn_broker
                MyBase.CheckRunning()
                ' Only descendants are checked; the subkey itself is never passed to
                ' CheckEmptySubKey.
                ScanEmptySubKeys(Microsoft.Win32.Registry.LocalMachine, Strings2.bjv & MyBase.nn_broker)
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The key is opened writable, so the open fails on keys the process may only read, and then no
    ''' values are examined. Each value name, not its data, goes through DecodeName, and a match
    ''' records the raw name with the decoded text as its data.
    ''' </summary>
    Public Sub ScanEncodedValues(ByVal rootKey As Microsoft.Win32.RegistryKey, ByVal keyPath As String)
        Try
            MyBase.timer_broker = rootKey.OpenSubKey(keyPath, True)

            'Process:
            For Each STRsubKeys As String In MyBase.timer_broker.GetValueNames
                MyBase.nn_broker = STRsubKeys
                MyBase.GetStatusLabel.Text = Strings2.bji & keyPath & Strings2.bhb & MyBase.nn_broker
                MyBase.CheckRunning()
                Try
                    MyBase.tmp_text = DecodeName(MyBase.nn_broker)

                    'Process:
                    If PathChecker.Vv(MyBase.tmp_text) Then
                        MyBase.AddResult(rootKey.Name, keyPath, MyBase.nn_broker, MyBase.tmp_text, Strings2.bjj, Strings2.bjk)
                    End If
                Catch ex As Exception
                    ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
                End Try
            Next
        Catch ex As ControlFlowException
            Throw
        Catch ex As Exception
            ErrorLogger.__n6b86b273ff34fce19d6b804e(ex)
        Finally
            If MyBase.timer_broker IsNot Nothing Then MyBase.timer_broker.Close()
        End Try
    End Sub

End Class
End Namespace
